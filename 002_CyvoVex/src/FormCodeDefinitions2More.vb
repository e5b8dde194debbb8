''' <summary>
''' Lets the user choose a combo icon by number for each of rows 16 through 30 and shows the
''' matching bitmap beside its selector. Each wired ValueChanged handler reads its numeric selector
''' and stores the number in the shared Toolbox_Row. It then uses that number to look up a file path
''' in ComboBitmapNames and passes the path to SetComboPicture, which swaps the image in the row's
''' picture box. The handlers do nothing until the shared bFormCodedSelect2Initialized flag is True,
''' and they log failures instead of letting them propagate. Closing the form or pressing the wizard
''' back button hides it and shows FormCodeDefinitions2 again.
''' </summary>
Public Class FormCodeDefinitions2More
    ''' <summary>
    ''' Passes the form itself to the shared MoveTheForm helper while it loads, before the user sees
    ''' it.
    ''' </summary>
    Private Sub FormCodedOptionsSelect2More_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Runs after the window has been closed, so the user still returns to FormCodeDefinitions2
    ''' when leaving by closing instead of through WIZBACKBUTTON.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        Me.Hide()
        FormCodeDefinitions2.Show()
    End Sub

    Private Sub UPDOWNToolbox25_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox25.Value)
            PICComboRow25.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox25_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox24_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox24.Value)
            PICComboRow24.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox24_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox23_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox23.Value)
            PICComboRow23.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox23_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox22_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox22.Value)
            PICComboRow22.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox22_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox21_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox21.Value)
            PICComboRow21.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox21_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox20_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox20.Value)
            PICComboRow20.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox20_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox19_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox19.Value)
            PICComboRow19.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox19_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox18_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox18.Value)
            PICComboRow18.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox18_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox17_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox17.Value)
            PICComboRow17.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox17_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox16_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox16.Value)
            PICComboRow16.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox16_ValueChanged")
        End Try
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs)
        Me.Hide()
        FormCodeDefinitions2.Show()
    End Sub


    ''' <summary>
    ''' Each of rows 16 to 30 has one wired handler with this same shape, and only the selector,
    ''' picture box and log text differ, so a change to one usually has to be repeated in all
    ''' fifteen.
    ''' </summary>
    Private Sub UPDOWNToolbox16_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox16.ValueChanged
        Try
            ' ValueChanged also fires when Value is set from code, so while the shared flag is
            ' False this returns at once and leaves the picture and Toolbox_Row untouched.
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox16.Value)
            ' Convert.ToInt32 on the selector's Decimal rounds to the nearest whole number, with
            ' halves going to the even neighbour, so 4 gives ComboBitmapNames(4) and 2.5 would
            ' give entry 2. The result is then the index into the shared path list.
            SetComboPicture(PICComboRow16, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            ' Reached when the lookup has no entry for that number or the file cannot be opened as
            ' an image. SetComboPicture fails before it assigns anything, so the picture keeps its
            ' previous image while the selector shows the new number.
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox16_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox17_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox17.ValueChanged
        Try
            ' Guarded the same way as row 16, so values set before initialisation finishes do not
            ' load any files.
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox17.Value)
            ' Toolbox_Row is shared rather than local, so after this line it holds row 17's
            ' number, and any code that reads it sees the selector that changed most recently.
            SetComboPicture(PICComboRow17, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox17_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox18_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox18.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox18.Value)
            ' The selector's Minimum and Maximum bound which numbers reach this lookup, so they
            ' need to stay within the entries that ComboBitmapNames holds.
            SetComboPicture(PICComboRow18, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            ' The second argument names the handler in the log entry. It should stay distinct per
            ' row when this block is copied so an error can be traced to its selector.
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox18_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox19_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox19.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox19.Value)
            ' Typing a number fires this only once the control commits the value, while arrow
            ' clicks fire it on each step, loading one file per step.
            SetComboPicture(PICComboRow19, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox19_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox20_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox20.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox20.Value)
            ' Several rows may pick the same number. Each box then loads its own Image from the
            ' same path, so disposing one row's picture never affects another.
            SetComboPicture(PICComboRow20, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox20_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox21_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox21.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox21.Value)
            ' A failure on this row does not stop the other rows, because each handler catches its
            ' own exceptions.
            SetComboPicture(PICComboRow21, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox21_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox22_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox22.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox22.Value)
            ' A failed load leaves this row's picture as it was without a message to the user. The
            ' log is the only record of the failure.
            SetComboPicture(PICComboRow22, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox22_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox23_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox23.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox23.Value)
            ' The lookup happens before SetComboPicture is entered, so a bad index is caught here
            ' with no file opened.
            SetComboPicture(PICComboRow23, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox23_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox24_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox24.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox24.Value)
            ' Same path as the rows above: read the number, store it in Toolbox_Row, look up the
            ' path, then swap the picture.
            SetComboPicture(PICComboRow24, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox24_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox25_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox25.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox25.Value)
            ' Replaces the image through SetComboPicture, so the bitmap this box showed before is
            ' released.
            SetComboPicture(PICComboRow25, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox25_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox26_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox26.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox26.Value)
            ' Rows 26 to 30 follow the same guard, lookup and logging as rows 16 to 25.
            SetComboPicture(PICComboRow26, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox26_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox27_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox27.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox27.Value)
            ' With the selector at 0, this shows the first entry of ComboBitmapNames.
            SetComboPicture(PICComboRow27, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox27_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox28_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox28.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox28.Value)
            ' Any exception from the conversion, the lookup or the file load ends up in the Catch
            ' below.
            SetComboPicture(PICComboRow28, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox28_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox29_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox29.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox29.Value)
            ' The picture shown always follows the most recent change that loaded successfully,
            ' not the order in which the rows were set.
            SetComboPicture(PICComboRow29, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox29_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox30_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox30.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' find combo icon file

            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox30.Value)
            ' Last row on this form. Its number, like the others, stays in Toolbox_Row until
            ' another selector changes.
            SetComboPicture(PICComboRow30, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox30_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the file into the picture and then disposes the image it showed before.
    ''' </summary>
    Private Sub SetComboPicture(pic As PictureBox, fileName As String)
        ' Loading comes first so that a missing or unreadable file throws before the box is
        ' touched. Image.FromFile keeps the file open for as long as the returned image exists.
        Dim newImage As Image = Image.FromFile(fileName)
        ' Holding the old image in a local is needed because the next line replaces the box's
        ' reference to it.
        Dim oldImage As Image = pic.Image
        ' Assigning before disposing means the box never paints an image that has already been
        ' disposed.
        pic.Image = newImage
        ' oldImage is Nothing the first time a box with no designer image is set. Otherwise
        ' disposing frees the old bitmap's memory and releases its file, which would otherwise
        ' build up as the user steps through icons.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Only hides this form, so its selector values and pictures stay as set and appear again if it
    ''' is shown again.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        Me.Hide()
        FormCodeDefinitions2.Show()
    End Sub
End Class
