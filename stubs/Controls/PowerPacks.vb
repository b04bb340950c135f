' Stand-in for Microsoft.VisualBasic.PowerPacks (not available on Mono): line shapes on a container control, and PrintForm.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks
    Public MustInherit Class Shape
        Private colorV As Color = SystemColors.WindowText, styleV As DashStyle = DashStyle.Solid
        Public Property Name As String
        Public Property Parent As ShapeContainer
        Public Property BorderColor As Color
            Get
                Return colorV
            End Get
            Set(ByVal value As Color)
                SetValue(colorV, value)
            End Set
        End Property
        Public Property BorderStyle As DashStyle
            Get
                Return styleV
            End Get
            Set(ByVal value As DashStyle)
                SetValue(styleV, value)
            End Set
        End Property
        ''' <summary>Stores a changed value and has the container redraw.</summary>
        Protected Sub SetValue(Of T)(ByRef field As T, ByVal value As T)
            If Equals(field, value) Then Return
            field = value
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Private x1V, y1V, x2V, y2V As Integer
        Public Property X1 As Integer
            Get
                Return x1V
            End Get
            Set(ByVal value As Integer)
                SetValue(x1V, value)
            End Set
        End Property
        Public Property Y1 As Integer
            Get
                Return y1V
            End Get
            Set(ByVal value As Integer)
                SetValue(y1V, value)
            End Set
        End Property
        Public Property X2 As Integer
            Get
                Return x2V
            End Get
            Set(ByVal value As Integer)
                SetValue(x2V, value)
            End Set
        End Property
        Public Property Y2 As Integer
            Get
                Return y2V
            End Get
            Set(ByVal value As Integer)
                SetValue(y2V, value)
            End Set
        End Property
        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor) With {.DashStyle = BorderStyle}
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly owner As ShapeContainer
        Friend Sub New(ByVal container As ShapeContainer)
            owner = container
        End Sub
        ''' <summary>
        ''' Only AddRange sets each shape's Parent and redraws the container. The Add and Remove
        ''' inherited from List do neither, whereas a shape added to the PowerPacks collection is
        ''' given the container as its parent.
        ''' </summary>
        Public Overloads Sub AddRange(ByVal items As Shape())
            For Each s As Shape In items
                s.Parent = owner
                Add(s)
            Next
            owner.Invalidate()
        End Sub
    End Class

    ''' <summary>Fills its parent (as the original does) and draws its shapes.</summary>
    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As ShapeCollection
        Sub New()
            Shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
            ' Transparent: the parent paints beneath (raising its Paint event, where src moves the lines).
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class
End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing
    ''' <summary>Prints an image of Form's client area, scaled down to the page's margin bounds when larger.</summary>
    Public Class PrintForm
        Inherits System.ComponentModel.Component
        Private settingsV As PrinterSettings
        Public Property DocumentName As String = "document"
        Public Property Form As Form
        ''' <summary>
        ''' This stub ignores PrintAction and PrintFileName, so Print always sends the page to the
        ''' printer; the PowerPacks PrintForm uses PrintAction to choose between the printer, a
        ''' print preview window and a file.
        ''' </summary>
        Public Property PrintAction As PrintAction
        Public Property PrintFileName As String
        Public Property PrinterSettings As PrinterSettings
            Get
                If settingsV Is Nothing Then settingsV = New PrinterSettings
                Return settingsV
            End Get
            Set(ByVal value As PrinterSettings)
                settingsV = value
            End Set
        End Property

        Sub New(ByVal c As System.ComponentModel.IContainer)
            c.Add(Me)
        End Sub

        Public Sub Print()
            ' The client area as it is on screen (Mono's DrawToBitmap leaves out the child controls).
            Using img As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height), g As Graphics = Graphics.FromImage(img), doc As New PrintDocument
                g.CopyFromScreen(Form.PointToScreen(Point.Empty), Point.Empty, img.Size)
                doc.DocumentName = DocumentName
                doc.PrinterSettings = PrinterSettings
                doc.DefaultPageSettings.Margins = PrinterSettings.DefaultPageSettings.Margins
                AddHandler doc.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                              Dim m As Rectangle = e.MarginBounds
                                              Dim k As Single = Math.Min(1, Math.Min(m.Width / img.Width, m.Height / img.Height))
                                              e.Graphics.DrawImage(img, m.X, m.Y, img.Width * k, img.Height * k)
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class
End Namespace
