Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Threading

Namespace My

    Partial Friend Class MyApplication

        Private Shared mSingleInstance As Mutex

        ' We don't force-close a running Milestones instance any more: to
        '   avoid frustration that's up to the user
        ' BUT we still check that our "mutex" 2027 exists, and only activate if so

        <DllImport("user32.dll")>
        Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        End Function

        <DllImport("user32.dll", EntryPoint:="ShowWindow")>
        Private Shared Function ShowWindowNative(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
        End Function

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.CyvoVex.FormStartupform()
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object,
                                          ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
            Handles Me.Startup
            If Not ClaimSingleInstance() Then e.Cancel = True
        End Sub

        Private Function ClaimSingleInstance() As Boolean

            Dim createdNew As Boolean = False

            Try
                mSingleInstance = New Mutex(True, "Local\MIVARA.CyvoVex.2027", createdNew)
            Catch ex As Exception
                Return True
            End Try

            If createdNew Then Return True

            Dim existing As Process = Nothing

            Try
                Dim cur As Process = Process.GetCurrentProcess()
                For Each p As Process In Process.GetProcessesByName(cur.ProcessName)
                    If p.Id <> cur.Id Then
                        existing = p
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

            If existing Is Nothing Then Return True

            ' An instance exists (the mutex says so) -- try to bring it forward.
            Dim isResponding As Boolean = True
            Dim mainWnd As IntPtr = IntPtr.Zero
            Try
                isResponding = existing.Responding
            Catch ex As Exception
            End Try
            Try
                mainWnd = existing.MainWindowHandle
            Catch ex As Exception
            End Try

            If isResponding AndAlso mainWnd <> IntPtr.Zero Then
                ' restore if minimized then focus
                Try
                    ShowWindowNative(mainWnd, 9)    ' SW_RESTORE
                    SetForegroundWindow(mainWnd)
                Catch ex As Exception
                End Try

                ' We just overreach the Milestones wizard: so show a dialog that will not lurk behind Milestones forms
                Try
                    MessageBox.Show(New ForeignWindow(mainWnd),
                                "This wizard is still open. Finish " &
                                "or cancel it before starting another import.",
                                "Milestones Project Interface",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                End Try

                Return False
            End If
            ' found process has no valid window handle or is not responding: offer to kill it

            Dim reason As String = If(isResponding,
                                  "The Milestones Project Interface is already running but has no window to show.",
                                  "The Milestones Project Interface is already running and is not responding.")

            If MsgOnTop(reason & vbCrLf & vbCrLf & "Close it and start again?",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
               <> DialogResult.Yes Then
                Return False
            End If

            ' The user wants to restart.
            Try
                existing.Kill()
                existing.WaitForExit(5000)
            Catch ex As Exception
            End Try

            ' After Kill() the OS frees the old instance's named mutex when the
            ' process handle closes. Re-claim the mutex.
            Try
                mSingleInstance.WaitOne(0)
            Catch ex As Exception
                ' Ignore: probably safe to proceed anyway.
            End Try

            Return True
        End Function

        ''' <summary>
        ''' To fix the bug that messagebox.show can be appear in the back,
        ''' rather than the front of the window.
        ''' </summary>
        ''' <remarks></remarks>
        Private Function MsgOnTop(ByVal text As String,
                              Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK,
                              Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) _
            As DialogResult

            Dim owner As New Form

            Try
                owner.TopMost = True
                owner.ShowInTaskbar = False
                owner.FormBorderStyle = FormBorderStyle.None
                owner.Opacity = 0
                owner.StartPosition = FormStartPosition.CenterScreen
                owner.Size = New Size(1, 1)
                owner.Show() : owner.Activate()

                Return MessageBox.Show(owner, text,
                                       "Milestones Project Interface",
                                       buttons, icon)

            Catch ex As Exception
                Return MessageBox.Show(text,
                                   "Milestones Project Interface",
                                   buttons, icon)
            Finally
                ' dispose the temp invisible form
                Try
                    owner.Close()
                    owner.Dispose()
                Catch ex As Exception
                End Try
            End Try
        End Function

        ''' <summary>
        ''' Lightweight stand-in for a foreign HWND, so a MessageBox
        ''' can be parented to a window that is not in this process.
        ''' </summary>
        ''' <remarks></remarks>
        Private Class ForeignWindow
            Implements System.Windows.Forms.IWin32Window
            Private ReadOnly mHandle As IntPtr
            Public Sub New(ByVal h As IntPtr)
                mHandle = h
            End Sub
            Public ReadOnly Property Handle As IntPtr _
                Implements System.Windows.Forms.IWin32Window.Handle
                Get
                    Return mHandle
                End Get
            End Property
        End Class

    End Class

End Namespace
