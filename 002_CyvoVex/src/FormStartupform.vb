Imports System.Windows.Forms
Public Class FormStartupform
    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As UInt32) As Boolean
    Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer,
    ByVal Y As Integer, ByVal nWidth As Integer,
        ByVal nHeight As Integer, ByVal bRepaint As Integer) _
    As Integer
    Dim p() As Process
    Private Sub CheckIfRunning()
        p = Process.GetProcessesByName("CyvoVex")
        ' UBound gives the last index, so this is true only when two or more processes named
        ' CyvoVex are found. End then stops the whole application.
        If UBound(p) > 0 Then
            DoStandardMessageBox("Check to see if the Project to Milestones interface is already running.")
            End
        End If
    End Sub
    Public Sub checkforproject()
        Logthis("calling isinstalled", "checkforproject")
        If isInstalled("msproject.Application") Then
            Call Saveregistrysetting("projectexists", "true")
            Logthis("Project Installed", "true")
        Else
            Call Saveregistrysetting("projectexists", "false")
            Logthis("Project Installed", "false")
        End If
        End
    End Sub
    Public Function isInstalled(ByVal appname As String) As Boolean
        Dim ObjectType As Type
        ' GetTypeFromProgID returns Nothing when the ProgID is not registered, so this only checks
        ' registration and starts nothing.
        Try
            ObjectType = Type.GetTypeFromProgID(appname)
        Catch ex As NotImplementedException
            ' Mono keeps no ProgID registration: as its CreateObject does, look for a class with that ProgId
            ' among the assemblies beside the program.
            ObjectType = (From f In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll") From t In Reflection.Assembly.LoadFrom(f).GetExportedTypes()
                          Where t.GetCustomAttributes(GetType(Runtime.InteropServices.ProgIdAttribute), False).Cast(Of Runtime.InteropServices.ProgIdAttribute)().Any(Function(a) String.Equals(a.Value, appname, StringComparison.OrdinalIgnoreCase)) Select t).FirstOrDefault()
        End Try
        If ObjectType Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    Sub Startupform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = False
        Try
            ProjectInterfaceType = Getregistrysetting("projectinterfacetype", "build")
            If (ProjectInterfaceType = "checkforproject") Then
                Call checkforproject()
            End If
            BLogEverything = True
            bAllFieldsSet = False
            Dim TagTaskRows As String
            TagTaskRows = Getregistrysetting("TagTaskRows", "1")
            If Len(TagTaskRows) < 1 Then
                Call Saveregistrysetting("TagTaskRows", "1")
            End If
            Call Getdebuggingflag()
            Call Saveregistrysetting("pspass", "pass1")
            Call InitializeMainPhase1()

            bIsFileXML = False
            waitlooplength = SmartStringToInt(Getregistrysetting("waitlooplength", 2), 0)
            ' Anything under 2 becomes 3, so the wait loop length is never below 2.
            If waitlooplength < 2 Then
                waitlooplength = 3
            End If
            Me.Hide()
            automationname = Getregistrysetting("automationname", "milestones")
            sysfolder = Getregistrysetting("sysfolder", "milestones")
            bIsFileXML = AreWeOpeninganXMLfile()
            
            If bIsFileXML = True Then
                'This does not happen in testing with api control, as the file already exists as sysfolder_special\myfile.xml
                Call AddFieldNamesToAllFields()
            End If
            Dim inewmilestonesproject As Integer = 1
            Call Getsetregistrysettings(inewmilestonesproject)
            Call Getdebuggingflag()
            ' Any type other than build or buildfromproject runs the non-interactive interface and
            ' skips the charting object and the main window.
            If ProjectInterfaceType <> "build" And ProjectInterfaceType <> "buildfromproject" Then
                Call MPCModule1.Mpcmain()
                Exit Sub
            End If
            Dim msprojfilename As String = Getregistrysetting("msprojectfilename", "none")
            objmilestonestemp = Getmilestonesobject()
            objmilestones = objmilestonestemp

            objmilestones = objmilestonestemp
            iAntiAliasSetting = SmartStringToInt(objmilestones.getmiscproperty("UseAntiAliasing"), 1)
            ' The charting object's anti-aliasing value is saved before it is set to 0 below.
            Call Saveregistrysetting("iAntiAliasSetting", CStr(iAntiAliasSetting))
            objmilestones.setmiscproperty("UseAntiAliasing", 0)

            Call InitializeMainDialogBox()
            FormMainWindow.Show()
        Catch ex As Exception
            Logthis("1", "automationname: " & automationname)
            Logerrormessage("1", "load startup form")
        End Try

    End Sub
End Class
