' Stand-in for DevComponents AdvTree (see Items.vb): a TreeView with check boxes and in-place
' editing of a node's text.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Namespace AdvTree

    Public Class AdvTree
        Inherits TreeView
        Implements ISupportInitialize

        Public Event SelectedIndexChanged As EventHandler
        Public Shadows Event AfterCheck(sender As Object, e As AdvTreeCellEventArgs)
        Public Event AfterCellEditComplete(sender As Object, e As CellEditEventArgs)

        Public ReadOnly Property Columns As New List(Of ColumnHeader)
        ''' <summary>
        ''' These styles are stored but never painted, unlike DotNetBar, which draws the tree and
        ''' its nodes with them.
        ''' </summary>
        Public ReadOnly Property Styles As New List(Of ElementStyle)
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property NodesConnector As NodeConnector
        Public Property NodeStyle As ElementStyle
        Public Property DoubleClickTogglesNode As Boolean
        Public Property DragDropEnabled As Boolean
        Public Property DragDropNodeCopyEnabled As Boolean
        Public Property ExpandWidth As Integer
        Public Property GridColumnLines As Boolean
        Public Property LicenseKey As String

        Public Sub New()
            LabelEdit = True
            ImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
        End Sub

        Friend Sub ShowImage(n As Node)
            Dim key As String = n.Image.GetHashCode().ToString()
            If Not ImageList.Images.ContainsKey(key) Then ImageList.Images.Add(key, n.Image)
            n.ImageKey = key
            n.SelectedImageKey = key
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            RaiseEvent AfterCheck(Me, New AdvTreeCellEventArgs(CType(e.Node, Node).Cell))
        End Sub

        ' After the handlers, the node's text becomes NewText, unless they set Cancel or removed it.
        Protected Overrides Sub OnAfterLabelEdit(e As NodeLabelEditEventArgs)
            MyBase.OnAfterLabelEdit(e)
            Dim n As Node = e.Node
            Dim args As New CellEditEventArgs(n.Cell, If(e.Label, n.Text))
            RaiseEvent AfterCellEditComplete(Me, args)
            e.CancelEdit = True
            If Not args.Cancel AndAlso n.TreeView Is Me Then n.Text = args.NewText
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

    End Class

    Public Class Node
        Inherits TreeNode

        Private m_Image As Image

        Friend ReadOnly Cell As Cell
        ''' <summary>
        ''' This is only stored; the tree's CheckBoxes shows a box on every node, unlike DotNetBar,
        ''' where this property shows this node's box alone.
        ''' </summary>
        Public Property CheckBoxVisible As Boolean

        Public Sub New(text As String)
            MyBase.New(text)
            Cell = New Cell(Me)
        End Sub

        ' Shown beside the text once the node is in a tree.
        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(value As Image)
                m_Image = value
                ' An image set before the node joins a tree stays hidden until it is set again,
                ' unlike DotNetBar, which shows it once the node is added.
                If value IsNot Nothing AndAlso TreeView IsNot Nothing Then CType(TreeView, AdvTree).ShowImage(Me)
            End Set
        End Property

    End Class

    Public Class Cell

        Public ReadOnly Property Parent As Node

        Friend Sub New(n As Node)
            Parent = n
        End Sub

        ' The tree's first column, the one that shows the node's text.
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Dim t As AdvTree = Parent.TreeView
                Return If(t Is Nothing OrElse t.Columns.Count = 0, Nothing, t.Columns(0))
            End Get
        End Property

    End Class

    Public Class ColumnWidth
        Public Property Absolute As Integer
    End Class

    Public Class ColumnHeader
        Inherits Component

        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Width As New ColumnWidth
    End Class

    Public Class NodeConnector
        Inherits Component

        Public Property LineColor As Color
    End Class

    Public Class AdvTreeCellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Cell As Cell

        Friend Sub New(c As Cell)
            Cell = c
        End Sub
    End Class

    Public Class CellEditEventArgs
        Inherits AdvTreeCellEventArgs

        Public Property NewText As String
        Public Property Cancel As Boolean

        Friend Sub New(c As Cell, text As String)
            MyBase.New(c)
            NewText = text
        End Sub
    End Class

End Namespace
