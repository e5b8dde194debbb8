' Stand-in for MilesProjD (not in the sources; no registry serves it). CyvoVex already holds the work
' this assembly did: its three members hand the project and the chart object to the running program's
' own routines (MakeMPchart builds the chart; RefreshFromOneorMoreProjectSchedules refreshes it from the
' project handed in or from the schedule's refresh list, as the run without the options screen does),
' so no chart or refresh logic is written twice. A refresh leaves its report (the program's
' refreshstringxxx) in the setting refreshreportstring, where the callers read it.
Namespace MilesprojD
    Public Class MiilesProjMain

        Public Sub Makeschedule2(ByVal project As Object, ByVal milestones As Object)
            Run("MakeMPchart", project, milestones)
        End Sub

        Public Sub RefreshSingle(ByVal projectapp As Object, ByVal project As Object, ByVal milestones As Object)
            Run("RefreshFromOneorMoreProjectSchedules", project, milestones)
        End Sub

        Public Sub RefreshmultiFromCyvovex(ByVal projectapp As Object, ByVal milestones As Object)
            Run("RefreshFromOneorMoreProjectSchedules", Nothing, milestones)
        End Sub

        ' The program's modules hold the project and the chart object in the fields objproject and
        ' objmilestones: they get what was handed in, then the routine runs.
        Private Sub Run(ByVal routine As String, ByVal project As Object, ByVal milestones As Object)
            Dim program As Assembly = Assembly.GetEntryAssembly()
            Dim found As MethodInfo = Nothing
            For Each t As Type In program.GetTypes()
                Dim field As FieldInfo = t.GetField("objproject", BindingFlags.Public Or BindingFlags.Static)
                If project IsNot Nothing AndAlso field IsNot Nothing Then field.SetValue(Nothing, project)
                field = t.GetField("objmilestones", BindingFlags.Public Or BindingFlags.Static)
                If milestones IsNot Nothing AndAlso field IsNot Nothing AndAlso field.FieldType Is GetType(Object) Then field.SetValue(Nothing, milestones)
                Dim method As MethodInfo = t.GetMethod(routine, BindingFlags.Public Or BindingFlags.Static, Nothing, Type.EmptyTypes, Nothing)
                If method IsNot Nothing Then found = method
            Next
            If found Is Nothing Then Throw New MissingMethodException(program.GetName().Name, routine)
            Try
                found.Invoke(Nothing, Nothing)
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
            Dim report As FieldInfo = found.DeclaringType.GetField("refreshstringxxx", BindingFlags.Public Or BindingFlags.Static)
            If report IsNot Nothing Then Microsoft.VisualBasic.Interaction.SaveSetting("milestones", "cyvovex", "refreshreportstring", CStr(report.GetValue(Nothing)))
        End Sub
    End Class
End Namespace
