Imports System.Drawing.Drawing2D
Imports CyteVelSysPublicNet.SysPublicMod
Imports CyteVelSysPublicNet.SysNetMod
Imports CyteVelSysPublicNet.SysLanguageNet
Public Class LockSafeCheck

    ''' <summary>
    ''' Trims the typed password and rejects a blank one with the first message. Otherwise it hashes
    ''' the password with Md5(…,16) and compares the text with the logged-in user's stored PassWord.
    ''' A match sets DialogResult to OK and disposes the form. A mismatch shows the second message
    ''' and keeps the box focused.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim Pwd As String = Trim(SafeRequest(txtPwd.Text, 1, 0))
        If IsBlank(Pwd) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/LockSafe/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/LockSafe/Msg/Form.Err.1"))
            txtPwd.Focus()
            Exit Sub
        End If
        If Md5(Pwd, 16).ToString = LoginUser.PassWord.ToString Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Dispose()

        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/LockSafe/Msg/Form.Err.2"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/LockSafe/Msg/Form.Err.2"))
            txtPwd.Focus()
            Exit Sub
        End If

        ' Gives the main window back the opacity and taskbar entry that Form_Load took away.
        sFrame.Opacity = 1
        sFrame.ShowInTaskbar = True
        Close()
    End Sub

    ''' <summary>
    ''' CloseBoxKept is checked first and can consume the message. A WM_SYSCOMMAND (&amp;H112)
    ''' carrying SC_CLOSE (&amp;HF060) asks for confirmation. Yes ends the whole application through
    ''' ExitApp. No calls CloseBoxKeep and swallows the message, so the lock box stays up.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If CloseBoxKept(m, Me) Then Exit Sub
        If (m.Msg = &H112 And m.WParam = &HF060) Then
            If MsgBox(GetLanguageData("text", "/Root/sFrm/LockSafe/Msg/Exit.Confirm"), MsgBoxStyle.YesNo, GetLanguageData("t", "/Root/sFrm/LockSafe/Msg/Exit.Confirm")) = MsgBoxResult.Yes Then
                ExitApp()
            Else
                CloseBoxKeep(Me)
                Exit Sub
            End If
        End If
        ' Every message not consumed above reaches the normal form handling.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Enter in the password box runs the same check as pressing the button.
    ''' </summary>
    Private Sub txtPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                btnCheck.PerformClick()

        End Select

    End Sub

    ''' <summary>
    ''' Runs on every close path, so the main window never stays transparent and off the taskbar
    ''' after this box goes away.
    ''' </summary>
    Private Sub dataSafeCheck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        sFrame.Opacity = 1
        sFrame.ShowInTaskbar = True
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main window is made fully transparent while the lock box is shown.
        sFrame.Opacity = 0
        ' Hidden, not only made clear: without a compositor Mono shows a window at any opacity, and a
        ' ShowInTaskbar change makes it build the main window anew above this box. LocksFrame shows it again.
        sFrame.Hide()

        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Fills the caption, label and button text from the language data, and applies the font
    ''' settings kept under the same paths.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/LockSafe")

        LabelPwd.Text = GetLanguageData("Caption", "/Root/sFrm/LockSafe/Form/Pwd")
        SetObjFontGUI(LabelPwd, "/Root/sFrm/LockSafe/Form/Pwd")
        SetObjFontGUI(txtPwd, "/Root/sFrm/LockSafe/Form/Pwd")

        btnCheck.Text = GetLanguageData("Caption", "/Root/sFrm/LockSafe/Form/btnCheck")
        SetObjFontGUI(btnCheck, "/Root/sFrm/LockSafe/Form/btnCheck")

    End Sub

End Class
