' Keeps the text and notes on milestone symbols in line with values read from the task object tsk.
' Each routine reads what the symbol holds now through objmilestones.getsymbolproperty and builds
' new values from task columns or tagged fields. It then writes them back through
' UpdateOneSymbolText or setsymbolproperty. Module-level state links the routines: the flag
' bthisSymbolTextChanged is reset at the start of a refresh, numberofSymbolTextChanges counts
' refreshed symbols, and refreshsymbolnotes turns note refreshing off when it is 0.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.ApplicationServices
Imports DataTable = System.Data.DataTable

Partial Module MPCmilesrefreshmain

    ''' <summary>
    ''' Compares up to three symbol texts and the symbol note with formatted task column values,
    ''' then writes all four at once if any of them differ. A slot whose type is "none" or "" stays
    ''' "" and is still passed to UpdateOneSymbolText. For example, if type 2 is "none" and text 1
    ''' changed, text 2 is written as "".
    ''' </summary>
    Sub RefreshOneSymbolText(ByRef datematchtype As String, ByRef SymbolTextmatch As String, ByRef mlstask As Integer, ByRef nsym As Integer,
ByRef SymbolTextindividualtype As String, ByRef SymbolTextindividualtype2 As String, ByRef SymbolTextindividualtype3 As String, ByVal symbolnoteindividualtype As String, ByVal tsk As Object)
        ' The same variable holds, in turn, a column name, a column value, the log line and the
        ' error code.
        Dim scolname As String
        Try

            Dim symboltext As String
            Dim secondsymboltext As String
            Dim thirdsymboltext As String
            Dim notetext As String

            Dim symboltext1 As String
            Dim symboltext2 As String
            Dim symboltext3 As String
            Dim symboltext4 As String = ""
            Dim symboltext5 As String = ""

            thirdsymboltext = ""
            secondsymboltext = ""
            ' Reads the current symbol values so that each new value can be compared with the one
            ' now stored.
            symboltext = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 1)
            secondsymboltext = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 2)
            thirdsymboltext = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 3)
            notetext = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")

            ' Starts each symbol with the shared flag cleared, so a change found for an earlier
            ' symbol does not carry over.
            bthisSymbolTextChanged = False


            scolname = "notes"
            symboltext1 = ""
            symboltext2 = ""
            symboltext3 = ""
            ' Sets the default note to the raw "notes" column. If no note type is configured, this
            ' unformatted value is what gets written when any text slot changes.
            symboltext4 = ColumnValue(tsk, scolname)
            symboltext5 = ""

            ' VB's And does not short-circuit, so both comparisons always run. Only a real column
            ' type gets looked up and formatted.
            If SymbolTextindividualtype <> "none" And SymbolTextindividualtype <> "" Then
                scolname = ColumnValue(tsk, SymbolTextindividualtype)
                symboltext1 = MPCWizFns.FormatSymbolText(scolname, SymbolTextindividualtype)
                If symboltext1 <> symboltext Then bthisSymbolTextChanged = True
            End If


            If SymbolTextindividualtype2 <> "none" And SymbolTextindividualtype2 <> "" Then
                scolname = ColumnValue(tsk, SymbolTextindividualtype2)
                symboltext2 = MPCWizFns.FormatSymbolText(scolname, SymbolTextindividualtype2)
                If symboltext2 <> secondsymboltext Then bthisSymbolTextChanged = True
            End If


            If SymbolTextindividualtype3 <> "none" And SymbolTextindividualtype3 <> "" Then
                scolname = ColumnValue(tsk, SymbolTextindividualtype3)
                symboltext3 = MPCWizFns.FormatSymbolText(scolname, SymbolTextindividualtype3)
                If symboltext3 <> thirdsymboltext Then bthisSymbolTextChanged = True
            End If
            'symbolnotetext
            If symbolnoteindividualtype <> "none" And symbolnoteindividualtype <> "" Then
                scolname = ColumnValue(tsk, symbolnoteindividualtype)
                symboltext4 = MPCWizFns.FormatSymbolText(scolname, symbolnoteindividualtype)
                If symboltext4 <> notetext Then bthisSymbolTextChanged = True
            End If


            ' Any one of the four mismatches leads to a single write and adds one to the counter,
            ' however many slots differ.
            If bthisSymbolTextChanged = True Then
                refreshoutputstring = " changing symbol text for symbol #: " & Str(nsym) & " on row: " & Str(mlstask)
                scolname = refreshoutputstring
                WriteOutRefreshRecord(scolname)

                UpdateOneSymbolText(mlstask, nsym, symboltext1, symboltext2, symboltext3, symboltext4)
                numberofSymbolTextChanges = numberofSymbolTextChanges + 1

            End If

        Catch exp As System.Exception
            ' The exception is logged with code "1" and the routine name and then swallowed. A
            ' failure before UpdateOneSymbolText leaves the symbol unchanged.
            scolname = "1"
            Logerrormessage(scolname, "RefreshoneSymbolText")

        End Try
    End Sub

    ''' <summary>
    ''' Refreshes only the note, using the field chosen in the start or finish note combo box on the
    ''' refresh screen. Any datematchtype other than "start" or "finish" returns without doing
    ''' anything.
    ''' </summary>
    Sub RefreshOneSymbolNoteUsingFields(ByRef datematchtype As String, ByRef mlstask As Integer, ByRef nsym As Integer, ByVal tsk As Object)
        If refreshsymbolnotes = 0 Then Exit Sub
        Dim notetable, datatext, notefield, taggedvalue, currentnotefield, symbolnote As String
        notefield = ""
        taggedvalue = ""
        currentnotefield = ""
        symbolnote = ""
        Dim bsymbolnotechnaged As Boolean = False

        Select Case datematchtype
            Case "start"
                datatext = CyvoVex.FormRefreshscreen.CBStartSymbolNote.Text
                ' FixedUpText turns the combo text into the field name used for the lookup. The
                ' combo text is then set back from datatext.
                notefield = FixedUpText(datatext)
                FormRefreshscreen.CBStartSymbolNote.Text = datatext

            Case "finish"
                datatext = FormRefreshscreen.CBFinishSymbolNote.Text

                notefield = FixedUpText(datatext)
                FormRefreshscreen.CBFinishSymbolNote.Text = datatext

            Case Else
                Exit Sub
        End Select


        notetable = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")

        ' Records which field supplied the note, in module state.
        currentsymnote = notefield
        symbolnote = ColumnValue(tsk, notefield)
        symbolnote = Fixupsymbolnote(symbolnote)

        ' Writes only when the stored note differs from the fixed-up task value. The change
        ' counter is not touched here.
        If notetable <> symbolnote Then
            objmilestones.setsymbolproperty(mlstask, nsym, "SymbolNotes", symbolnote)
            bsymbolnotechnaged = True
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the note from the tagged value named by symbolnoteindividualtype and writes it
    ''' only when it differs from the stored note.
    ''' </summary>
    Sub RefreshOneSymbolNote(ByRef mlstask As Integer, ByRef nsym As Integer, ByVal symbolnoteindividualtype As String, ByVal tsk As Object)
        If refreshsymbolnotes = 0 Then Exit Sub
        Dim notetable, datatext, notefield, taggedvalue, currentnotefield, symbolnote As String
        notefield = ""
        taggedvalue = ""
        currentnotefield = ""
        symbolnote = ""
        ' Clears the shared change flag even though only the note is handled here.
        bthisSymbolTextChanged = False
        Dim bsymbolnotechnaged As Boolean = False

        notetable = objmilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")

        symbolnote = MPCcyvovexmain.Taggedvalue(symbolnoteindividualtype, tsk)
        symbolnote = Fixupsymbolnote(symbolnote)

        If notetable <> symbolnote Then
            objmilestones.setsymbolproperty(mlstask, nsym, "SymbolNotes", symbolnote)
            bsymbolnotechnaged = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the configured start or finish text fields and the matching note field onto the
    ''' symbol. Unlike RefreshOneSymbolText, it calls UpdateOneSymbolText without comparing first.
    ''' </summary>
    Sub RefreshOneSymbolTextUsingFields(ByRef datematchtype As String, ByRef SymbolTextmatch As String, ByRef mlstask As Integer, ByRef nsym As Integer, ByVal tsk As Object)

        Dim SymbolText1, SymbolText2, SymbolText3, notefield As String
        Dim SymbolText4, SymbolText5, SymbolText6, startnote, finishnote As String
        bthisSymbolTextChanged = False
        SymbolText1 = Taggedvalue(startSymbolTextfield, tsk)

        ' Reads all six text values and both notes before the match checks, although only one set
        ' of three plus one note is used.
        SymbolText4 = Taggedvalue(finishSymbolTextfield, tsk)
        SymbolText1 = Taggedvalue(startSymbolTextfield, tsk)
        SymbolText2 = Taggedvalue(startSymbolTextfield2, tsk)
        SymbolText3 = Taggedvalue(startSymbolTextfield3, tsk)

        SymbolText4 = Taggedvalue(finishSymbolTextfield, tsk)
        SymbolText5 = Taggedvalue(finishSymbolTextfield2, tsk)
        SymbolText6 = Taggedvalue(finishSymbolTextfield3, tsk)

        startnote = Taggedvalue(RefreshStartSymbolNoteField, tsk)
        finishnote = Taggedvalue(RefreshSymbolNoteFinishField, tsk)

        If SymbolTextmatch = "nomatch" Then
            'end of work don't want to match up symbols with action to delete since the action may no longer be on the screen in order to determin the symbol text
            Exit Sub
            'both start and finish are matched
            'rest need to be checked for content
        End If

        ' The currentsymtxt fields record which configured fields fed this symbol. A datematchtype
        ' other than "start" or "finish" writes nothing.
        Select Case datematchtype
            Case "start"
                currentsymtxt1 = startSymbolTextfield
                currentsymtxt2 = startSymbolTextfield2
                currentsymtxt3 = startSymbolTextfield3

                UpdateOneSymbolText(mlstask, nsym, SymbolText1, SymbolText2, SymbolText3, startnote)
            Case "finish"
                currentsymtxt1 = finishSymbolTextfield
                currentsymtxt2 = finishSymbolTextfield2
                currentsymtxt3 = finishSymbolTextfield3

                UpdateOneSymbolText(mlstask, nsym, SymbolText4, SymbolText5, SymbolText6, finishnote)
        End Select
        ' The counter goes up only if the shared flag, cleared at the top of this routine, is True
        ' after the update call.
        If bthisSymbolTextChanged = True Then
            numberofSymbolTextChanges = numberofSymbolTextChanges + 1
        End If
    End Sub
End Module
