''' <summary>
''' Splash form that clips itself to a rounded outline when it loads. It fills its version caption
''' and message fonts from language data when LoadFrmLanguage is called.
''' </summary>
Public Class LoadSoft
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.CyteVel.example/")

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path As System.Drawing.Drawing2D.GraphicsPath = SysPublicMod.SysFrm.GetRoundedRectPath(Me.ClientRectangle, 20)
        ' Setting Region hides the corners outside the path and stops them taking clicks.
        Me.Region = New Region(path)
        Me.ActiveControl = Me.ProgressBar
    End Sub
    Friend Sub LoadFrmLanguage()
        Call SysLanguageNet.SetObjFontGUI(Me.lblVersion, "/Root/Program")
        Call SysLanguageNet.SetObjFontGUI(Me.LoadMsg, "/Root/sSys/SoftLoding/Msg")
        ' Caption comes out as the program name, then " V ", then the edition.
        lblVersion.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/Program") & " V " & SoftEdition()
    End Sub
End Class
