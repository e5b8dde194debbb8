' Plain stand-in for GetObject, for the hosts these machines lack. Under Mono, Interaction.GetObject
' with a file always fails ("Cannot create ActiveX component"); this module is declared in namespace
' CyvoVex, so CyvoVex's calls bind to it before Microsoft.VisualBasic's, with no change to the calls.
'  - a schedule file opens in a new chart object (ChartHost.Schedule), as loadfile does;
'  - a project file (Microsoft Project XML by content, or a name ending .mpp/.mpt/.xml) opens in the
'    Project stand-in's application (Project runs once: every Application shares its open projects)
'    and its Project is returned;
'  - GetObject(, "MSProject.Application") returns that application; other classes go to Interaction.GetObject.
Namespace CyvoVex

    Public Module HostObjects

        Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
            If String.IsNullOrEmpty(PathName) Then
                If LCase([Class]) Like "msproject.application*" Then Return New Microsoft.Office.Interop.MSProject.Application()
                Return Interaction.GetObject(PathName, [Class])
            End If
            Dim found As String = ChartHost.HostPaths.Resolve(PathName)
            If LCase([Class]) Like "msproject.*" OrElse IsProjectFile(found) Then
                Dim app As New Microsoft.Office.Interop.MSProject.Application()
                app.FileOpen(found)
                Return app.ActiveProject
            End If
            Dim chart As New ChartHost.Schedule()
            chart.loadfile(found)
            Return chart
        End Function

        Private Function IsProjectFile(fileName As String) As Boolean
            If File.Exists(fileName) Then
                Try
                    Using reader As Xml.XmlReader = Xml.XmlReader.Create(fileName)
                        reader.MoveToContent()
                        Return reader.LocalName = "Project" AndAlso reader.NamespaceURI = "http://schemas.microsoft.com/project"
                    End Using
                Catch ex As Xml.XmlException
                End Try
            End If
            Return {".mpp", ".mpt", ".xml"}.Contains(LCase(Path.GetExtension(fileName)))
        End Function
    End Module
End Namespace
