' Holds module-level state for task processing over Microsoft Project interop, plus two helpers.
' NextColorRow advances a color row and, as a side effect, sets the public indices iStartTBSymbol,
' iFinishTBSymbol and iBar for other code to read. PutOutSpecialIndicatorColumns reads a task's
' cost variance and status and turns them into start and finish flags. When the active template is
' the cost and schedule stoplight, it writes a code from 1 to 4 into column 11 of the milestone
' grid. Errors are logged rather than raised.
Imports Microsoft.Office.Interop

Partial Module MPCTasks
    Dim successor1() As String
    Dim successor2() As String
    Dim successor3() As String
    Dim successor4() As String
    Dim successor5() As String
    Dim successor1type() As String
    Dim successor2type() As String
    Dim successor3type() As String
    Dim successor4type() As String
    Dim successor5type() As String
    Public nsuccessors() As Integer
    Dim fullpathindex() As Integer
    Dim fullpath() As String
    Dim fullpathonly() As String
    Dim plannedfinishsymbolindex() As Integer
    Dim fileindex As Integer
    Dim ParentPath As String

    Dim UniqueID() As String
    Dim tempstring As String
    Dim Currentsubprojectname As String
    Dim numberofsuccessors As Integer
    ''' <summary>
    ''' Color-cycling state; NextColorRow writes the three symbol and bar indices below.
    ''' </summary>
    Public bCycleColors As Boolean
    Public iCurrentColor As Integer
    Public iStartTBSymbol As Integer
    Public iFinishTBSymbol As Integer
    Public iBar As Integer

    ''' <summary>
    ''' Skips row 4 (to 6) and row 8 (to 9), and wraps past 32 back to 1. For example, 3 becomes 6
    ''' and 32 becomes 1.
    ''' </summary>
    Function NextColorRow(ByVal currentcolor As Integer) As Integer
        Dim nextrow As Integer
        nextrow = currentcolor + 1
        If nextrow = 4 Then nextrow = 6
        If nextrow = 8 Then nextrow = 9
        If nextrow > 32 Then nextrow = 1
        ' The symbol pair comes from the current color, not the next one. Color 3 gives symbols 5
        ' and 6, and color 32 gives 63 and 64.
        iStartTBSymbol = (currentcolor - 1) * 2 + 1
        iFinishTBSymbol = iStartTBSymbol + 1
        iBar = nextrow
        NextColorRow = nextrow
    End Function











    Public Sub PutOutSpecialIndicatorColumns(ByRef taskin As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer)
        'puts out the cost and schedule stoplight value for the row
        Dim bStartTimelyAndUnchanged, bFinishTimelyAndUnchanged As Boolean
        Dim objectcamefrom As String
        Dim tminvalue, tminvalue2 As Double
        Dim taskuniqueid As String = ""
        ' The unique ID is read in its own Try so that a failure leaves it empty and later error
        ' messages can still be built.
        Try
            taskuniqueid = taskin.UniqueID
        Catch ex As Exception

        End Try
        Try
            bFinishTimelyAndUnchanged = True
            bStartTimelyAndUnchanged = True
            FNname = "PutOutSpecialIndicatorColumns"
            ' A variance returned as a string is treated as zero. Any other value is converted to
            ' a double.
            objectcamefrom = TypeName(taskin.CostVariance)
            If LCase(objectcamefrom) = "string" Then
                tminvalue2 = 0
            Else
                tminvalue2 = Smartobjecttostringtodouble2(taskin.CostVariance)
            End If
        Catch ex As Exception
            Logerrormessage("E1 - " & taskno & " uniqueid: " & taskuniqueid, "PutOutSpecialIndicatorColumns")
        End Try
        Try
            objectcamefrom = TypeName(taskin.FinishVariance)
            If objectcamefrom = "string" Then
                tminvalue = 0
            Else
                tminvalue = Smartobjecttostringtodouble2(taskin.FinishVariance)
            End If

            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjOnSchedule Then
                bFinishTimelyAndUnchanged = True
            End If
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjComplete Then
                bFinishTimelyAndUnchanged = True
            End If
            ' Of the status checks, only pjLate clears the finish flag. The other statuses keep
            ' the initial True.
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjLate Then
                'Is late
                bFinishTimelyAndUnchanged = False
            End If
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjFutureTask Then
                bFinishTimelyAndUnchanged = True
            End If


            Dim bCritical_Constraint As Boolean

            If taskin.Critical = True Then
                bCritical_Constraint = True
            Else
                bCritical_Constraint = False
            End If

            'a positive cost variance means the start is not timely
            If tminvalue2 > 0 Then
                bStartTimelyAndUnchanged = False
            End If

            Dim bcomplete As Boolean
            If taskin.Status = Microsoft.Office.Interop.MSProject.PjStatusType.pjComplete Then
                bcomplete = True
            Else
                bcomplete = False
            End If
            Dim tmpstring As String
            ' Only this template writes a value. For any other template the row is left untouched.
            If ptemplatename = "costandschedulestoplight" Then
                tmpstring = "2" 'Neither stop or start is good

                ' A fully complete task gets code 4 whatever its variances.
                If taskin.PercentComplete = 100 Then
                    tmpstring = "4"
                Else
                    ' With the start flag False and the finish flag True, none of these branches
                    ' match, so the default "2" stands.
                    If bStartTimelyAndUnchanged And bFinishTimelyAndUnchanged Then
                        'start ok, finish ok
                        tmpstring = "1"
                    End If
                    If bFinishTimelyAndUnchanged = False And bStartTimelyAndUnchanged Then
                        tmpstring = "2"
                    End If
                    If bFinishTimelyAndUnchanged = False And bStartTimelyAndUnchanged = False Then
                        tmpstring = "3"
                    End If
                End If
                ' Row is the task number and column 11 holds the stoplight code.
                MPCMainA.objmilestones.putcell(taskno, 11, tmpstring)
            End If
        Catch ex As Exception
            ' Any failure after the cost-variance step is logged with the task number, and the
            ' cell may be left unwritten.
            Logerrormessage("E2 - task:" & taskno, "PutOutSpecialIndicatorColumns")
        End Try
    End Sub
End Module
