''' <summary>
''' The program's name, version, copyright and description, read from My.Application.Info.
''' </summary>
Public Class About
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AboutToolStripText()
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub
    Private Function AboutToolStripText() As String
        ' The menu caption without its access key and dots: "关于(&A) ..." gives "关于".
        Return Trim(System.Text.RegularExpressions.Regex.Replace(sFrame.AboutToolStripMenuItem.Text, "\(&.\)|&|\.\.\.", "")) & " " & My.Application.Info.Title
    End Function
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
