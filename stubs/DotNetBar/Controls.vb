' Stand-in for DevComponents DotNetBar's controls (see Items.vb), on plain WinForms controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DotNetBar

    ' Shows its items' controls in a row, or in a column as wide as the panel.
    Public Class ItemPanel
        Inherits FlowLayoutPanel

        Public Event ItemClick As EventHandler

        Public ReadOnly Property Items As SubItemsCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        ''' <summary>
        ''' ItemSpacing is stored but puts no gap between the items' controls, unlike DotNetBar,
        ''' whose ItemPanel spaces its items by it.
        ''' </summary>
        Public Property ItemSpacing As Integer
        Public Property LicenseKey As String
        Public Property ReserveLeftSpace As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            Items = New SubItemsCollection(Me)
            WrapContents = False
        End Sub

        Public Property LayoutOrientation As eOrientation
            Get
                Return If(FlowDirection = FlowDirection.TopDown, eOrientation.Vertical, eOrientation.Horizontal)
            End Get
            Set(value As eOrientation)
                FlowDirection = If(value = eOrientation.Vertical, FlowDirection.TopDown, FlowDirection.LeftToRight)
            End Set
        End Property

        Friend Sub OnItemClick(item As BaseItem)
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If FlowDirection = FlowDirection.TopDown Then
                For Each c As Control In Controls
                    c.Width = ClientSize.Width - c.Margin.Horizontal
                Next
            End If
            MyBase.OnLayout(e)
        End Sub

    End Class

    Public Class Bar
        Inherits ItemPanel
        Implements ISupportInitialize

        Public Property BarType As eBarType
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub

    End Class

    Public Class SchemeColor
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class PanelStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New SchemeColor
        Public ReadOnly Property BackColor2 As New SchemeColor
        Public ReadOnly Property BorderColor As New SchemeColor
        Public ReadOnly Property ForeColor As New SchemeColor
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
    End Class

    ' Draws its Text as Style.Alignment says.
    Public Class PanelEx
        Inherits Control

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        ''' <summary>
        ''' The style's colors, border and gradient are stored but never painted, and only Alignment
        ''' is used, unlike DotNetBar's PanelEx, which fills and borders itself from them.
        ''' </summary>
        Public ReadOnly Property Style As New PanelStyle

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using sf As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center},
                  br As New SolidBrush(ForeColor)
                e.Graphics.DrawString(Text, Font, br, ClientRectangle, sf)
            End Using
        End Sub

    End Class

    ' A Splitter: the user drags it to resize the control docked beside it.
    Public Class ExpandableSplitter
        Inherits Splitter

        ''' <summary>
        ''' Every color and style property here is stored but unused, and the splitter has no way to
        ''' collapse its neighbor, unlike DotNetBar's ExpandableSplitter, which can collapse it on a
        ''' click.
        ''' </summary>
        Public Property Style As eSplitterStyle
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart
    End Class

    Public Class ElementStyle
        Inherits Component

        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property Name As String
        Public Property Description As String
        Public Property TextColor As Color
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property CornerDiameter As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
    End Class

End Namespace

Namespace DotNetBar.Controls

    ' Shows its Symbol, a glyph of an icon font.
    Public Class SymbolBox
        Inherits Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle

        Public Sub New()
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        ''' <summary>
        ''' The symbol is shown as plain text in the label's own font, unlike DotNetBar, which draws
        ''' it with its symbol font.
        ''' </summary>
        Public Property Symbol As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

    End Class

End Namespace
