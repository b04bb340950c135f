' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Key-press filters for number boxes.
Namespace GatherWealthSysPublicNet
    Public Class SysObjClass
        ''' <summary>Lets only digits and control keys (Backspace, copy, paste ...) through.</summary>
        Public Sub zNumbCheckABS(ByVal e As KeyPressEventArgs, ByVal ctl As Object)
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End Sub

        ''' <summary>As zNumbCheckABS, plus one decimal point.</summary>
        Public Sub NumbCheck(ByVal e As KeyPressEventArgs, ByVal ctl As Object)
            If e.KeyChar = "."c AndAlso Not CStr(ctl.Text).Contains(".") Then Return
            zNumbCheckABS(e, ctl)
        End Sub
    End Class
End Namespace
