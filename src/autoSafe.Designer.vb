<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class autoSafe
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.Timer1.Interval = 1000
        Me.ClientSize = New System.Drawing.Size(0, 0)
        Me.Name = "autoSafe"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
