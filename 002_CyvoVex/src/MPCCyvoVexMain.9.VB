Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem



Partial Module MPCcyvovexmain


    Public errortext As String


    Public totaltasks As Integer
    Public Sub AddVerticalConnector(ByRef starttask As Integer, ByRef which As Integer, ByRef successortype As String, ByRef targettask As Integer)
        FNname = "AddVerticalConnector"
        Logthis("1", "AddVerticalConnector")
        Dim startindex As Integer = 0
        Dim finishindex As Integer = 0
        Dim targetfinishindex As Integer = 0
        Dim targetstartindex As Integer = 0
        Dim k As Integer
        Dim targetsymbolcount As Integer
        Dim startsymbolcount As Integer
        Dim redcriticaltasksearch As Integer

        With objmilestones
            Try
                errortext = "Start"

                targetsymbolcount =
                    SmartStringToInt(.getnumberofsymbolsinline(targettask), 1)
                startsymbolcount = SmartStringToInt(.getnumberofsymbolsinline(starttask), 1)

                startindex = GetStartSymbolIndex(starttask, startsymbolcount)
                finishindex = GetFinishSymbolIndex(starttask, startsymbolcount)
                icriticaltasksRed = 0
                For redcriticaltasksearch = 1 To startsymbolcount

                    k = SmartStringToInt(.getsymbolproperty(starttask, redcriticaltasksearch, "symboltype"), 1)
                    If k >= 13 And k < 18 Then
                        icriticaltasksRed = 1
                    End If
                Next
                targetstartindex = GetStartSymbolIndex(targettask, targetsymbolcount)
                targetfinishindex = GetFinishSymbolIndex(targettask, targetsymbolcount)
                If targetstartindex = 0 Then
                    targetstartindex = targetfinishindex
                End If
                If finishindex < 1 Then
                    finishindex = startindex
                End If
                If targetfinishindex < 1 Then
                    targetfinishindex = targetstartindex
                End If
                If finishindex < 1 Or targetfinishindex < 1 Or startindex < 1 Or targetfinishindex < 1 Then GoTo Done
            Catch Exception As System.Exception
                Dim etext As String = "E1"
                Logerrormessage(etext, "AddVerticalConnector")
                GoTo Done
            End Try
            Try
                Select Case successortype
                    Case 1
                        If targetsymbolcount < targetstartindex Then Exit Try
                        .setsymbolproperty(starttask, finishindex, "VerticalConnectionLineIndex", targettask, which)
                        .setsymbolproperty(starttask, finishindex, "VerticalConnectionSymbolIndex",
                                           targetstartindex, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 1)
                        End If
                    Case 2
                        If targetsymbolcount < targetstartindex Then Exit Try
                        .setsymbolproperty(starttask, startindex, "VerticalConnectionLineIndex",
                                           targettask, which)
                        .setsymbolproperty(starttask, startindex, "VerticalConnectionSymbolIndex",
                                           targetstartindex, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 3)
                        End If
                    Case 3
                        If targetsymbolcount < targetfinishindex Then Exit Try
                        .setsymbolproperty(starttask, startindex, "VerticalConnectionLineIndex", targettask,
                                           which)
                        .setsymbolproperty(starttask, startindex, "VerticalConnectionSymbolIndex",
                                           targetfinishindex, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 4)
                        End If
                    Case 4
                        If targetsymbolcount < targetfinishindex Then Exit Try
                        .setsymbolproperty(starttask, finishindex, "VerticalConnectionLineIndex",
                                           targettask, which)
                        .setsymbolproperty(starttask, finishindex, "VerticalConnectionSymbolIndex",
                                           targetfinishindex, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, finishindex, "VerticalConnectorType", 5)
                        End If
                End Select
            Catch Exception As System.Exception
                Dim etext As String = "E2"
                Logerrormessage(etext, "AddVerticalConnector")
            End Try
Done:
            errortext = "finish"
        End With

    End Sub
    Function TargetTask(ByRef whichtask As Integer, ByRef whichsuccess As Integer) As Integer

        FNname = "TargetTask"
        Logthis("1", "TargetTask")
        Dim i As Integer
        Dim lowercasefullpath As String
        Dim lowercasetask As String
        errortext = "Start"
        TargetTask = -1
        Try
            Dim targetname As String = "none"
            Select Case whichsuccess
                Case 1
                    If Not successor1 Is Nothing Then
                        targetname = successor1(whichtask)
                    Else
                        Exit Try
                    End If
                Case 2
                    If Not successor2 Is Nothing Then
                        targetname = successor2(whichtask)
                    Else
                        Exit Try
                    End If
                Case 3
                    If Not successor3 Is Nothing Then
                        targetname = successor3(whichtask)
                    Else
                        Exit Try
                    End If
                Case 4
                    If Not successor4 Is Nothing Then
                        targetname = successor4(whichtask)
                    Else
                        Exit Try
                    End If
                Case 5
                    If Not successor5 Is Nothing Then
                        targetname = successor5(whichtask)
                    Else
                        Exit Try
                    End If
            End Select
            If targetname = "none" Then TargetTask = -1 : Exit Try

            For i = 1 To totaltasks

                lowercasetask = StrConv(targetname, VbStrConv.Lowercase)
                lowercasefullpath = StrConv(fullpath(i), VbStrConv.Lowercase)
                If lowercasetask = lowercasefullpath Then
                    TargetTask = i
                    Exit Try
                End If
            Next
        Catch Exception As System.Exception
            Dim etext As String = "E1"
            Logerrormessage(etext, "TargetTask")
        End Try
        errortext = "finish"
        i = 1

    End Function

    Function GetFinishSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer) As Integer

        GetFinishSymbolIndex = 0
        FNname = "GetFinishSymbolIndex"
        Logthis("1", "GetFinishSymbolIndex")
        Dim symboltag As String
        Dim xFind As Integer

        Try
            Dim i As Integer
            GetFinishSymbolIndex = 0
            For i = 1 To numbsymbs

                With objmilestones
                    symboltag =
                        CType(.getsymbolproperty(target, i, "symboltag"), String)

                End With
                xFind = InStr(1, symboltag, ",finish")
                If xFind > 1 Then
                    GetFinishSymbolIndex = i
                    Exit For

                End If
            Next
        Catch Exception As System.Exception
            Dim etext As String = "E1"
            Logerrormessage(etext, "GetFinishSymbolIndex")


        End Try

    End Function
    Function GetStartSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer) As Integer
        FNname = "GetStartSymbolIndex"
        Logthis("1", "GetStartSymbolIndex")
        Dim symboltag As String
        Dim k As Integer
        Dim xFind As Integer

        GetStartSymbolIndex = 0
        Try
            GetStartSymbolIndex = 0
            For k = 1 To numbsymbs
                With objmilestones
                    symboltag =
                        CType(.getsymbolproperty(target, k, "symboltag"), String)

                End With
                xFind = InStr(1, symboltag, ",start")
                If xFind > 1 Then
                    GetStartSymbolIndex = k
                    Exit For
                End If

            Next
        Catch Exception As System.Exception
            Dim etext As String = "E1"
            Logerrormessage(etext, "GetStartSymbolIndex")
        End Try
    End Function


End Module
