''' <summary>
''' Shows a refresh report in a rich text box and prints the report file named by refreshfilename.
''' tryprinting opens the shared streamToPrint reader and sets printFont, then hooks pd_PrintPage to
''' a new PrintDocument and calls Print. Print raises PrintPage once per page, and each call resumes
''' reading from the same reader. The reader is closed in a Finally block once Print returns. The OK
''' button and closing the form both call Cleanup.
''' </summary>
Public Class FormRefreshReport

    Public TextToBePrinted As String

    Private WithEvents printButton As System.Windows.Forms.Button
    Private printFont As System.Drawing.Font
    Private streamToPrint As System.IO.StreamReader

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles OK.Click

        Cleanup()
    End Sub

    Private Sub FrmRefreshReport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Cleanup()
    End Sub

    Private Sub FrmRefreshReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Milesxpos = getregistrysetting("Milesxpos", "0")
        Milesypos = getregistrysetting("Milesypos", "0")
        ' Places the form 20 pixels right of and below the stored position, so stored values 100
        ' and 50 put it at 120, 70; a missing setting falls back to "0", giving 20, 20.
        SetBounds(Milesxpos + 20, Milesypos + 20, Width, Height)

    End Sub

    Private Sub doc_printpage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing

        ' Calculate the number of lines per page

        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)

        While count < linesPerPage

            line = streamToPrint.ReadLine()

            If line Is Nothing Then
                Exit While
            End If

            yPos = topMargin + (count * _
               printFont.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(line, printFont, _
                       System.Drawing.Brushes.Black, _
                       leftMargin, yPos, New System.Drawing.StringFormat())

            count += 1

        End While

        ' If more lines exist, print another page

        If (line IsNot Nothing) Then

            ev.HasMorePages = True

        Else

            ev.HasMorePages = False

        End If

    End Sub

    Private Sub PrintReport_Click(sender As Object, e As EventArgs) Handles PrintReport.Click

        FileClose(filenumber)

        tryprinting()
    End Sub
    Public Sub tryprinting()

        Try
            FileClose(filenumber)

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        Try

            Dim pd As New System.Drawing.Printing.PrintDocument()

            Dim dlgSettings As New PrintDialog()

            dlgSettings.Document = pd

            ' This reader must be assigned before Print runs, because pd_PrintPage reads from this
            ' field rather than from its arguments.
            streamToPrint = New System.IO.StreamReader(refreshfilename)

            Try

                printFont = New System.Drawing.Font("Arial", 10)

                ' A new PrintDocument is made on each call, so this handler is attached only once
                ' per print job.
                AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage

                ' Print returns after the last page, so the Finally below closes the reader only
                ' once all pages are drawn, or when printing throws; the outer Catch then shows
                ' the error.
                pd.Print()

            Finally

                streamToPrint.Close()

            End Try

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Draws one page of the report and reports whether another page follows. Lines per page is the
    ''' margin height divided by the font line height; a 900-unit margin with 16-unit lines gives
    ''' 56.25, so the loop draws lines for count 0 through 56.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing

        ' Calculate the number of lines per page.
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)

        ' Print each line of the file.
        While count < linesPerPage

            ' The reader keeps its position between calls, so each page starts at the line after
            ' the last one drawn on the previous page.
            line = streamToPrint.ReadLine()

            If line Is Nothing Then
                Exit While
            End If

            ' With a top margin of 100, a line height of 16 and count 3, the line is drawn at y =
            ' 148.
            yPos = topMargin + (count * printFont.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, leftMargin, yPos, New System.Drawing.StringFormat())

            count += 1

        End While

        ' If more lines exist, print another page.
        If (line IsNot Nothing AndAlso streamToPrint.Peek() >= 0) Then

            ' Peek returning -1 means the file ended exactly when the page filled, which stops a
            ' blank extra page from being requested.
            ev.HasMorePages = True

        Else

            ev.HasMorePages = False

        End If
    End Sub

    Private Sub OK_Leave(sender As Object, e As EventArgs) Handles OK.Leave


    End Sub

    Private Sub RefreshReportRTB_TextChanged(sender As Object, e As EventArgs) Handles RefreshReportRTB.TextChanged


    End Sub
End Class
