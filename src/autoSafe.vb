''' <summary>
''' The idle watchdog that sFrame_Load starts hidden. While AutoSafeOpen is 1 it counts the idle
''' seconds on the status label ("idle/limit"); any key or mouse input resets the count. At
''' AutoSafeTime minutes it locks the main window (LocksFrame) or, for AutoSafeWork "exit", ends
''' the program.
''' </summary>
Public Class autoSafe
    Implements IMessageFilter
    Private IdleSeconds As Integer = 0

    Private Sub autoSafe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.AddMessageFilter(Me)
        Timer1.Start()
    End Sub
    Private Sub autoSafe_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Stop()
        Application.RemoveMessageFilter(Me)
    End Sub
    ' WM_KEYDOWN 0x100, WM_SYSKEYDOWN 0x104, WM_MOUSEMOVE 0x200, button downs 0x201/0x204/0x207, WM_MOUSEWHEEL 0x20A
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Select Case m.Msg
            Case &H100, &H104, &H200, &H201, &H204, &H207, &H20A
                IdleSeconds = 0
        End Select
        Return False
    End Function
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim LimitSeconds As Integer = Settings.SoftLocationSetting.AutoSafeTime * 60
        If Settings.SoftLocationSetting.AutoSafeOpen <> 1 Or Not sFrame.Visible Then
            IdleSeconds = 0
        Else
            IdleSeconds += 1
        End If
        sFrame.ToolStripStatusAutoSafe.Text = IdleSeconds & "/" & LimitSeconds
        If Settings.SoftLocationSetting.AutoSafeOpen = 1 And IdleSeconds >= LimitSeconds Then
            Timer1.Stop()
            IdleSeconds = 0
            If LCase(Settings.SoftLocationSetting.AutoSafeWork) = "exit" Then
                MainMod.ExitApp()
            Else
                sFrame.LocksFrame()
            End If
            Timer1.Start()
        End If
    End Sub
End Class
