Partial Module MPCmilesrefreshmain

    Public Function CheckScheduleForNicknames() As Integer
        'this function is looking at the schedule and checking for imported 
        'schedules.  To import project schedules, the nickname of the project must be property set.
        'this function checks to see if a nickname even exists
        'if all is well, return a 1
        'if we do not find a nickname, we return a zero
        Dim iFoundAProjectImport As Integer = 0
        Dim imaxcntr As Integer = objmilestones.getnumberoflines
        Try
            Dim isymbolnum As Integer
            Dim snickname As String
            Dim T() As String
            For SearchCntr = 1 To imaxcntr
                If imaxcntr > 0 Then
                    isymbolnum = objmilestones.GetNumberOfSymbolsInLine(SearchCntr)
                    If isymbolnum > 0 Then
                        For cntr1 = 1 To isymbolnum
                            snickname = objmilestones.getsymbolproperty(SearchCntr, cntr1, "symboltag")
                            'breaking snickname on comma
                            T = Split(snickname, ",")
                            ' Needs at least seven comma-separated fields; the seventh, T(6),
                            ' holds the nickname. For "a,b,c,d,e,f,Proj", T(6) is "Proj". Values
                            ' of two characters or fewer, or "none" in any case, do not count.
                            If UBound(T) > 5 Then
                                If Len(T(6)) > 2 Then
                                    ' Stops at the first nickname found, since one is enough to
                                    ' return 1.
                                    If LCase(T(6)) <> "none" Then iFoundAProjectImport = 1 : Return iFoundAProjectImport
                                End If
                            End If
                        Next
                    End If
                End If
            Next

        Catch ex As Exception
            Dim im As String = "E1"
            Logerrormessage(im, "CheckScheduleForNicknames")

        End Try
        Return iFoundAProjectImport
    End Function
    Public Function GetMasterRefreshList(instring As String) As Integer
        'parses the string with the master refresh information
        GetMasterRefreshList = 0
        If Len(instring) < 10 Then GetMasterRefreshList = 0 : Exit Function
        Try
            Dim imaxrecordnum As Integer
            Dim icntr As Integer

            Dim sline1 As String
            Dim itemp As Integer
            Dim ipindelimiter As Integer
            Dim ilengthofname As Integer
            Dim T() As String
            'split string on ||||
            'for each item, create a nickname and filename variable
            'we will then check the schedule for these 
            'item is the schedule of titles
            T = Split(instring, "||||")
            ' This is the number of "||||" delimiters. The last piece, T(imaxrecordnum), is never
            ' read by either loop below.
            imaxrecordnum = UBound(T)
            GetMasterRefreshList = imaxrecordnum
            ' The arrays must already be sized to at least imaxrecordnum. Otherwise the index
            ' error is caught and logged, and the partial count is returned.
            If imaxrecordnum < 1 Then DoStandardMessageBox("there is a problem with the file's refresh string") : CleanupAndEnd()
            If ProjectInterfaceType = "refreshmultipserver" Then
                iProjectServerList = 1
            Else
                iProjectServerList = 0
            End If
            'go to the first record 
            If iProjectServerList = 1 Then
                ' Server mode skips T(0) and fills slots 1 to imaxrecordnum-1. The other mode
                ' fills slots 1 to imaxrecordnum. Slot 0 is never written.
                For icntr = 2 To imaxrecordnum
                    sline1 = T(icntr - 1)
                    itemp = Len(sline1)
                    ipindelimiter = InStr(sline1, ">")
                    ilengthofname = itemp - ipindelimiter
                    refreshmultinicknames(icntr - 1) = Mid(sline1, 1, ipindelimiter)
                    refreshmultifilenames(icntr - 1) = Microsoft.VisualBasic.Right(sline1, ilengthofname)
                    refreshmultinicknames(icntr - 1) = Replace(refreshmultinicknames(icntr - 1), "<", "")
                    refreshmultinicknames(icntr - 1) = Replace(refreshmultinicknames(icntr - 1), ">", "")
                Next
            Else
                For icntr = 1 To imaxrecordnum
                    sline1 = T(icntr - 1)
                    itemp = Len(sline1)
                    ' For "<Nick>C:\a.mpp", the delimiter is at 6 and the length is 14. The
                    ' nickname becomes "Nick" and the file name "C:\a.mpp". With no ">", the
                    ' nickname is empty and the whole line is the file name.
                    ipindelimiter = InStr(sline1, ">")
                    ilengthofname = itemp - ipindelimiter
                    refreshmultinicknames(icntr) = Mid(sline1, 1, ipindelimiter)
                    refreshmultifilenames(icntr) = Microsoft.VisualBasic.Right(sline1, ilengthofname)
                    refreshmultinicknames(icntr) = Replace(refreshmultinicknames(icntr), "<", "")
                    refreshmultinicknames(icntr) = Replace(refreshmultinicknames(icntr), ">", "")
                Next
            End If
        Catch ex As Exception
            Dim im As String = "E1"
            Logerrormessage(im, "GetMasterRefreshList")
        End Try
    End Function
End Module
