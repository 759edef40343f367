' Stand-in for DevComponents DotNetBar, a commercial control suite that can't be had here: a small
' working replacement written from this program's callers, on plain WinForms controls. Each item
' of an ItemPanel or a Bar is shown as one control, its View.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DotNetBar

    Public Class BaseItem
        Inherits Component

        Friend View As Control
        Friend Owner As ItemPanel

        Public Event Click As EventHandler

        Public Property Name As String
        ''' <summary>
        ''' BeginGroup, Symbol and SymbolSet are only stored, so no separator or symbol is drawn,
        ''' unlike DotNetBar, which draws a group line before the item and the symbol on it.
        ''' </summary>
        Public Property BeginGroup As Boolean
        Public Property Stretch As Boolean
        Public Property Symbol As String
        Public Property SymbolSet As eSymbolSet
        Public Property MenuVisibility As eMenuVisibility

        Protected Sub SetView(c As Control)
            View = c
            AddHandler c.Click, Sub() RaiseClick()
            If Owner IsNot Nothing Then
                Owner.Controls.Add(c)
                Owner.Controls.SetChildIndex(c, Owner.Items.IndexOf(Me))
            End If
        End Sub

        Public Property Text As String
            Get
                Return View.Text
            End Get
            Set(value As String)
                View.Text = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return View.Enabled
            End Get
            Set(value As Boolean)
                View.Enabled = value
            End Set
        End Property

        ' The control of an item shown as a check box or a toggle button.
        Protected ReadOnly Property Box As CheckBox
            Get
                Return DirectCast(View, CheckBox)
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return View.Width
            End Get
            Set(value As Integer)
                View.Width = value
            End Set
        End Property

        ' Raises Click, then the panel's ItemClick with this item as sender, as a user's click does.
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            If Owner IsNot Nothing Then Owner.OnItemClick(Me)
        End Sub

    End Class

    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly o_Owner As ItemPanel

        Friend Sub New(owner As ItemPanel)
            o_Owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Owner = o_Owner
            If item.View IsNot Nothing Then o_Owner.Controls.Add(item.View)
        End Sub

    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Private m_FixedSize As Size

        Public Property ButtonStyle As eButtonStyle
        Public Property AutoExpandOnClick As Boolean
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Sub New()
            SetView(New CheckBox With {.Appearance = Appearance.Button, .AutoCheck = False, .TextAlign = ContentAlignment.MiddleCenter})
            AddHandler View.HandleCreated, AddressOf HookShortcuts
        End Sub

        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                Box.Checked = value
            End Set
        End Property

        ' A height of 0 keeps the button's own height.
        Public Property FixedSize As Size
            Get
                Return m_FixedSize
            End Get
            Set(value As Size)
                m_FixedSize = value
                If value.Height > 0 Then View.Height = value.Height
            End Set
        End Property

        ' The item's shortcuts click it when they are pressed anywhere on its form.
        Private Sub HookShortcuts(sender As Object, e As EventArgs)
            Dim frm As Form = View.FindForm()
            If Shortcuts.Count = 0 OrElse frm Is Nothing Then Return
            frm.KeyPreview = True
            RemoveHandler frm.KeyDown, AddressOf Form_KeyDown
            AddHandler frm.KeyDown, AddressOf Form_KeyDown
        End Sub

        Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs)
            If Shortcuts.Contains(CType(e.KeyData, eShortcut)) Then
                e.Handled = True
                RaiseClick()
            End If
        End Sub

    End Class

    Public Class LabelItem
        Inherits BaseItem

        Public Property SingleLineColor As Color

        Public Sub New()
            SetView(New Label With {.TextAlign = ContentAlignment.MiddleLeft})
        End Sub

    End Class

    Public Class ProgressBarItem
        Inherits BaseItem

        ''' <summary>
        ''' BackStyle and ChunkGradientAngle are only stored, and the bar keeps the system look,
        ''' unlike DotNetBar, which paints the bar with them.
        ''' </summary>
        Public ReadOnly Property BackStyle As New ElementStyle
        Public Property ChunkGradientAngle As Single
        Public Property RecentlyUsed As Boolean

        Public Sub New()
            SetView(New ProgressBar)
        End Sub

    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem

        ''' <summary>
        ''' CheckSignSize is only stored and does not resize the check box's sign, unlike
        ''' DotNetBar's CheckBoxItem.
        ''' </summary>
        Public Property CheckSignSize As Size

        Public Event CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs)

        Public Sub New()
            SetView(New CheckBox)
            AddHandler Box.CheckedChanged, Sub() RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs)
        End Sub

        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                Box.Checked = value
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return Box.CheckState
            End Get
            Set(value As CheckState)
                Box.CheckState = value
            End Set
        End Property

    End Class

    ' A toggle that shows OnText while Value is True and OffText while it is False.
    Public Class SwitchButtonItem
        Inherits BaseItem

        Private m_OnText As String = ""
        Private m_OffText As String = ""

        Public Property ItemAlignment As eItemAlignment

        Public Sub New()
            ' A toggle button stands in for the sliding switch that DotNetBar draws, and
            ' ItemAlignment is stored but unused.
            SetView(New CheckBox With {.Appearance = Appearance.Button, .TextAlign = ContentAlignment.MiddleCenter})
            AddHandler Box.CheckedChanged, Sub() ShowValue()
        End Sub

        Private Sub ShowValue()
            View.Text = If(Value, m_OnText, m_OffText)
        End Sub

        Public Property Value As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                Box.Checked = value
            End Set
        End Property

        Public Property OnText As String
            Get
                Return m_OnText
            End Get
            Set(value As String)
                m_OnText = value
                ShowValue()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return m_OffText
            End Get
            Set(value As String)
                m_OffText = value
                ShowValue()
            End Set
        End Property

        Public Property ButtonWidth As Integer
            Get
                Return Width
            End Get
            Set(value As Integer)
                Width = value
            End Set
        End Property

        Public Property ButtonHeight As Integer
            Get
                Return View.Height
            End Get
            Set(value As Integer)
                View.Height = value
            End Set
        End Property

        Public Property Cursor As Cursor
            Get
                Return View.Cursor
            End Get
            Set(value As Cursor)
                View.Cursor = value
            End Set
        End Property

    End Class

    Public Class ControlContainerItem
        Inherits BaseItem

        Public Property AllowItemResize As Boolean

        Public Property Control As Control
            Get
                Return View
            End Get
            Set(value As Control)
                SetView(value)
            End Set
        End Property

    End Class

End Namespace
