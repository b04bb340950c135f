' Stand-in for the maker's gwSplitButton control library, which can't be had.
Namespace gwSplitButton.Controls
    ''' <summary>A Button with a drop-down part at its right edge: a click there (or anywhere, with MustSplitDown) opens SplitMenu below the button; a click elsewhere is a normal Click.</summary>
    Public Class gwSplitButton
        Inherits Button
        Private Const SplitWidth As Integer = 16
        Private overSplit As Boolean, downOnSplit As Boolean
        Public Property HighLightColor As Color = SystemColors.Highlight
        Public Property MustSplitDown As Boolean
        Public Property SplitMenu As ContextMenuStrip

        Private Function InSplit(ByVal x As Integer) As Boolean
            Return SplitMenu IsNot Nothing AndAlso (MustSplitDown OrElse x >= Width - SplitWidth)
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If InSplit(e.X) <> overSplit Then overSplit = Not overSplit : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            overSplit = False : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            downOnSplit = e.Button = MouseButtons.Left AndAlso InSplit(e.X)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            downOnSplit = False
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If downOnSplit Then
                SplitMenu.Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If SplitMenu Is Nothing Then Return
            Dim x As Integer = Width - SplitWidth, y As Integer = Height \ 2 - 1
            e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
            Using b As New SolidBrush(If(overSplit, HighLightColor, ForeColor))
                e.Graphics.FillPolygon(b, {New Point(x + 4, y), New Point(x + 11, y), New Point(x + 7, y + 4)})
            End Using
        End Sub
    End Class
End Namespace
