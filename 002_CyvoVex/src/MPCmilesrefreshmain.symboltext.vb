Option Strict Off
Option Explicit On

Partial Module MPCmilesrefreshmain

    ''' <summary>
    ''' Refresh of one symbol's texts: writes each of the three text lines that differs from what
    ''' the symbol shows, and the note (wrapped like every symbol note) unless note refresh is
    ''' switched off. Sets bthisSymbolTextChanged and redraws the row when anything changed.
    ''' </summary>
    Sub UpdateOneSymbolText(ByVal mlstask As Integer, ByVal nsym As Integer, ByVal symboltext1 As String,
                            ByVal symboltext2 As String, ByVal symboltext3 As String, ByVal symbolnote As String)
        Dim newtexts() As String = {"", symboltext1 & "", symboltext2 & "", symboltext3 & ""}
        Dim line As Integer
        Dim notetext As String
        Dim changed As Boolean = False
        Try
            With objmilestones
                For line = 1 To 3
                    If CStr(.getsymbolproperty(mlstask, nsym, "SymbolText", line) & "") <> newtexts(line) Then
                        .setsymbolproperty(mlstask, nsym, "SymbolText", newtexts(line), line)
                        changed = True
                    End If
                Next
                If refreshsymbolnotes <> 0 Then
                    notetext = Fixupsymbolnote(symbolnote & "")
                    If CStr(.getsymbolproperty(mlstask, nsym, "SymbolNotes") & "") <> notetext Then
                        .setsymbolproperty(mlstask, nsym, "SymbolNotes", notetext)
                        changed = True
                    End If
                End If
                If changed Then
                    bthisSymbolTextChanged = True
                    .refreshtask(mlstask)
                End If
            End With
        Catch ex As Exception
            Logerrormessage("E1 - row: " & mlstask & " symbol: " & nsym, "UpdateOneSymbolText")
        End Try
    End Sub

End Module
