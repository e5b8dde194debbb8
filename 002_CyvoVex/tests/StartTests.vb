Public Class StartTests
    <Fact>
    Public Sub TheMainWindowComesUpOverTheProjectFile()
        Dim folder As String = NewFolder()
        Dim program As Process = Start(Path.Combine(folder, "chart.xml"), "projectinterfacetype=build", "msprojectfilename=" & DataFile("plan.xml", folder))
        Try
            Window("Project: Site build   (plan.xml)")
            Window("Built-in templates")
        Finally
            [Stop](program)
        End Try
    End Sub
End Class
