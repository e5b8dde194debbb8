' Plain stand-in for the charting host these machines lack (see Schedule.vb).
' This part: the host's reader of Microsoft Project XML files (milesXML*). The user picks the file
' (milesXMLOpenFile), milesXMLReadFile reads it with the Project stand-in's reader (Mspdi.ReadProject),
' and the getters answer its project and task fields. Task i counts from 1: task 1 is the project's
' summary task (the file's, or the one the reader rolls up), then the tasks in the file's order.
' Dates come as short dates, with their hour and minute apart; durations and work in minutes; flags
' as "1" or "0"; a field the file lacks as "".
Namespace ChartHost

    Partial Public Class Schedule
        Private Shared XmlFile As String
        Private Shared XmlProject As Object
        Private Shared XmlTasks As New List(Of Object)

        ' Lets the user pick the project file; its name, or "" when the user cancels.
        Public Function milesXMLOpenFile() As String
            Using dialog As New OpenFileDialog With {.Title = "Open a Microsoft Project XML file",
                    .Filter = "Microsoft Project XML (*.xml)|*.xml|All files (*.*)|*.*", .CheckFileExists = True}
                If dialog.ShowDialog() <> DialogResult.OK Then Return ""
                XmlFile = dialog.FileName
            End Using
            Return XmlFile
        End Function

        Public Sub milesXMLReadFile()
            Dim project As Microsoft.Office.Interop.MSProject.Project = Microsoft.Office.Interop.MSProject.Mspdi.ReadProject(XmlFile)
            XmlProject = project
            XmlTasks = ProjectTasks(project)
        End Sub

        ' A project's summary task, then its tasks in order (blank rows left out).
        Private Shared Function ProjectTasks(project As Microsoft.Office.Interop.MSProject.Project) As List(Of Object)
            Dim list As New List(Of Object) From {project.ProjectSummaryTask}
            For Each t As Object In project.Tasks
                If t IsNot Nothing Then list.Add(t)
            Next
            Return list
        End Function

        ' A field of the file's project or of task i, by its name: a property, else (a task's custom fields,
        ' such as its flags) the field's text by its field constant; Nothing when there is none.
        Private Shared Function Field(owner As Object, name As String) As Object
            If owner Is Nothing Then Return Nothing
            Try
                Return CallByName(owner, name, CallType.Get)
            Catch ex As MissingMemberException
            End Try
            If TypeOf owner Is Microsoft.Office.Interop.MSProject.Task Then
                Try
                    Dim constant As Microsoft.Office.Interop.MSProject.PjField = New Microsoft.Office.Interop.MSProject.Application().FieldNameToFieldConstant(name)
                    Return CType(owner, Microsoft.Office.Interop.MSProject.Task).GetField(constant)
                Catch ex As ArgumentException
                End Try
            End If
            Return Nothing
        End Function

        Private Shared Function TaskField(i As Integer, name As String) As Object
            Return Field(XmlTasks(i - 1), name)
        End Function

        Private Shared Function AsText(value As Object) As Object
            If TypeOf value Is Date Then Return DateText(CDate(value))
            If TypeOf value Is Boolean Then Return If(CBool(value), "1", "0")
            If TypeOf value Is [Enum] Then Return CInt(value)
            If TypeOf value Is String AndAlso CStr(value) = "NA" Then Return ""
            Return If(value, "")
        End Function

        Private Shared Function DatePart(i As Integer, name As String, part As String) As Object
            Dim v As Object = TaskField(i, name)
            If Not TypeOf v Is Date Then Return ""
            Return If(part = "hour", CDate(v).Hour, CDate(v).Minute)
        End Function

        Private Shared Function ProjectDate(name As String) As String
            Return CStr(AsText(If(Field(XmlProject, name), "")))
        End Function

        ' ---- the project ----

        Public Function milesXMLGetNumberOfTasks() As Integer
            Return XmlTasks.Count
        End Function

        Public Function milesxmlGetProjectName() As String
            Return CStr(AsText(Field(XmlProject, "Name")))
        End Function

        Public Function milesxmlGetProjectStart() As String
            Return ProjectDate("ProjectStart")
        End Function

        Public Function milesxmlGetProjectFinish() As String
            Return ProjectDate("ProjectFinish")
        End Function

        Public Function MilesXMLGetProjectStatusDate() As String
            Return ProjectDate("StatusDate")
        End Function

        Public Function MilesXMLGetGlobalStartDate() As String
            Return ProjectDate("ProjectStart")
        End Function

        Public Function MilesXMLGetGlobalFinishDate() As String
            Return ProjectDate("ProjectFinish")
        End Function

        Public Function MilesXMLGetGlobalStatusDate() As String
            Return ProjectDate("StatusDate")
        End Function

        Public Function MilesXMLGetGlobalCurrentDate() As String
            Return ProjectDate("CurrentDate")
        End Function

        Public Function MilesXMLGetGlobalTitle() As String
            Return CStr(AsText(Field(XmlProject, "Title")))
        End Function

        Public Function MilesXMLGetGlobalDefaultStartTime() As Object
            Return AsText(Field(XmlProject, "DefaultStartTime"))
        End Function

        Public Function MilesXMLGetGlobalDefaultFinishTime() As Object
            Return AsText(Field(XmlProject, "DefaultFinishTime"))
        End Function

        Public Function MilesXMLGetGlobalMinutesPerDay() As Object
            Dim hours As Object = Field(XmlProject, "HoursPerDay")
            Return If(hours Is Nothing, "", CObj(CDbl(hours) * 60))
        End Function

        Public Function MilesXMLGetGlobalDurationFormat() As Object
            Return AsText(Field(XmlProject, "DefaultDurationUnits"))
        End Function

        ' ---- task i: names and outline ----

        Public Function milesxmlGetName(i As Integer) As String
            Return CStr(AsText(TaskField(i, "Name")))
        End Function

        Public Function milesxmlGetUID(i As Integer) As Object
            Return AsText(TaskField(i, "UniqueID"))
        End Function

        Public Function milesxmlGetWBS(i As Integer) As String
            Return CStr(AsText(TaskField(i, "WBS")))
        End Function

        Public Function milesxmlGetOutlineLevel(i As Integer) As Object
            Return AsText(TaskField(i, "OutlineLevel"))
        End Function

        Public Function milesxmlIsCritical(i As Integer) As Object
            Return AsText(TaskField(i, "Critical"))
        End Function

        Public Function milesxmlIsMilestone(i As Integer) As Object
            Return AsText(TaskField(i, "Milestone"))
        End Function

        Public Function milesxmlIsSummary(i As Integer) As Object
            Return AsText(TaskField(i, "Summary"))
        End Function

        Public Function milesxmlgetflag(i As Integer, n As Integer) As Object
            Dim v As Object = AsText(TaskField(i, "Flag" & n))
            Return If(Equals(v, "Yes"), "1", If(Equals(v, "No"), "0", v))
        End Function

        Public Function milesxmlgetnumber(i As Integer, n As Integer) As Object
            Return AsText(TaskField(i, "Number" & n))
        End Function

        Public Function milesxmlgettext(i As Integer, n As Integer) As Object
            Return AsText(TaskField(i, "Text" & n))
        End Function

        Public Function MilesXMLGetPredecessorLinkUID(i As Integer) As Object
            Return AsText(TaskField(i, "UniqueIDPredecessors"))
        End Function

        Public Function MilesXMLGetPredecessorLinkType(i As Integer) As Object
            Return AsText(TaskField(i, "PredecessorLinkType"))
        End Function

        Public Function MilesXMLGetResourceNames(i As Integer) As Object
            Return AsText(TaskField(i, "ResourceNames"))
        End Function

        Public Function MilesXMLGetResourceInitials(i As Integer) As Object
            Return AsText(TaskField(i, "ResourceInitials"))
        End Function

        ' A task field by the name the code uses for it ("name", "text1", "%complete" …).
        Public Function GetTaskValuexml(i As Integer, fieldname As String) As Object
            Return AsText(TaskField(i, Replace(Replace(Trim(fieldname), " ", ""), "%", "Percent")))
        End Function

        ' ---- task i: dates, with their hour and minute ----

        Public Function milesxmlGetStart(i As Integer) As Object
            Return AsText(TaskField(i, "Start"))
        End Function

        Public Function milesXMLGetStartHour(i As Integer) As Object
            Return DatePart(i, "Start", "hour")
        End Function

        Public Function milesXMLGetStartMinute(i As Integer) As Object
            Return DatePart(i, "Start", "minute")
        End Function

        Public Function milesxmlGetFinish(i As Integer) As Object
            Return AsText(TaskField(i, "Finish"))
        End Function

        Public Function milesXMLGetFinishHour(i As Integer) As Object
            Return DatePart(i, "Finish", "hour")
        End Function

        Public Function milesXMLGetFinishMinute(i As Integer) As Object
            Return DatePart(i, "Finish", "minute")
        End Function

        Public Function milesxmlGetBaselineStart(i As Integer) As Object
            Return AsText(TaskField(i, "BaselineStart"))
        End Function

        Public Function milesXMLGetBaselineStartHour(i As Integer) As Object
            Return DatePart(i, "BaselineStart", "hour")
        End Function

        Public Function milesXMLGetBaselineStartMinute(i As Integer) As Object
            Return DatePart(i, "BaselineStart", "minute")
        End Function

        Public Function milesxmlGetBaselineFinish(i As Integer) As Object
            Return AsText(TaskField(i, "BaselineFinish"))
        End Function

        Public Function milesXMLGetBaselineFinishHour(i As Integer) As Object
            Return DatePart(i, "BaselineFinish", "hour")
        End Function

        Public Function milesXMLGetBaselineFinishMinute(i As Integer) As Object
            Return DatePart(i, "BaselineFinish", "minute")
        End Function

        Public Function milesXMLGetActualStart(i As Integer) As Object
            Return AsText(TaskField(i, "ActualStart"))
        End Function

        Public Function milesXMLGetActualStartHour(i As Integer) As Object
            Return DatePart(i, "ActualStart", "hour")
        End Function

        Public Function milesXMLGetActualStartMinute(i As Integer) As Object
            Return DatePart(i, "ActualStart", "minute")
        End Function

        Public Function milesXMLGetActualFinish(i As Integer) As Object
            Return AsText(TaskField(i, "ActualFinish"))
        End Function

        Public Function milesXMLGetActualFinishHour(i As Integer) As Object
            Return DatePart(i, "ActualFinish", "hour")
        End Function

        Public Function milesXMLGetActualFinishMinute(i As Integer) As Object
            Return DatePart(i, "ActualFinish", "minute")
        End Function

        Public Function milesxmlGetEarlyStart(i As Integer) As Object
            Return AsText(TaskField(i, "EarlyStart"))
        End Function

        Public Function milesXMLGetEarlyStartHour(i As Integer) As Object
            Return DatePart(i, "EarlyStart", "hour")
        End Function

        Public Function milesXMLGetEarlyStartMinute(i As Integer) As Object
            Return DatePart(i, "EarlyStart", "minute")
        End Function

        Public Function milesxmlGetEarlyFinish(i As Integer) As Object
            Return AsText(TaskField(i, "EarlyFinish"))
        End Function

        Public Function milesXMLGetEarlyFinishHour(i As Integer) As Object
            Return DatePart(i, "EarlyFinish", "hour")
        End Function

        Public Function milesXMLGetEarlyFinishMinute(i As Integer) As Object
            Return DatePart(i, "EarlyFinish", "minute")
        End Function

        Public Function milesxmlGetLateStart(i As Integer) As Object
            Return AsText(TaskField(i, "LateStart"))
        End Function

        Public Function milesXMLGetLateStartHour(i As Integer) As Object
            Return DatePart(i, "LateStart", "hour")
        End Function

        Public Function milesXMLGetLateStartMinute(i As Integer) As Object
            Return DatePart(i, "LateStart", "minute")
        End Function

        Public Function milesxmlGetLateFinish(i As Integer) As Object
            Return AsText(TaskField(i, "LateFinish"))
        End Function

        Public Function milesXMLGetLateFinishHour(i As Integer) As Object
            Return DatePart(i, "LateFinish", "hour")
        End Function

        Public Function milesXMLGetLateFinishMinute(i As Integer) As Object
            Return DatePart(i, "LateFinish", "minute")
        End Function

        ' ---- task i: costs, earned value, durations (minutes) and progress ----

        Public Function milesXMLGetCost(i As Integer) As Object
            Return AsText(TaskField(i, "Cost"))
        End Function

        Public Function milesXMLGetBaselineCost(i As Integer) As Object
            Return AsText(TaskField(i, "BaselineCost"))
        End Function

        Public Function milesXMLGetActualCost(i As Integer) As Object
            Return AsText(TaskField(i, "ActualCost"))
        End Function

        Public Function milesXMLGetBCWS(i As Integer) As Object
            Return AsText(TaskField(i, "BCWS"))
        End Function

        Public Function milesXMLGetBCWP(i As Integer) As Object
            Return AsText(TaskField(i, "BCWP"))
        End Function

        Public Function milesXMLGetacwp(i As Integer) As Object
            Return AsText(TaskField(i, "ACWP"))
        End Function

        Public Function milesXMLGetCV(i As Integer) As Object
            Return AsText(TaskField(i, "CV"))
        End Function

        Public Function milesXMLGetDuration(i As Integer) As Object
            Return AsText(TaskField(i, "Duration"))
        End Function

        Public Function milesXMLGetActualDuration(i As Integer) As Object
            Return AsText(TaskField(i, "ActualDuration"))
        End Function

        Public Function milesxmlgetwork(i As Integer) As Object
            Return AsText(TaskField(i, "Work"))
        End Function

        Public Function milesXMLGetBaselineWork(i As Integer) As Object
            Return AsText(TaskField(i, "BaselineWork"))
        End Function

        Public Function MilesXMLGetWorkVariance(i As Integer) As Object
            Return AsText(TaskField(i, "WorkVariance"))
        End Function

        Public Function MilesXMLGetFinishVariance(i As Integer) As Object
            Return AsText(TaskField(i, "FinishVariance"))
        End Function

        Public Function milesXMLGetPercentComplete(i As Integer) As Object
            Return AsText(TaskField(i, "PercentComplete"))
        End Function

        Public Function milesXMLGetPercentWorkComplete(i As Integer) As Object
            Return AsText(TaskField(i, "PercentWorkComplete"))
        End Function
    End Class
End Namespace
