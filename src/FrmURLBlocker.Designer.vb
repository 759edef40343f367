<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmURLBlocker
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ipURLBlocker = New DevComponents.DotNetBar.ItemPanel()
        Me.sbHelp = New DevComponents.DotNetBar.Controls.SymbolBox()
        Me.sbiBlockMode = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.biAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.biEdit = New DevComponents.DotNetBar.ButtonItem()
        Me.biRemove = New DevComponents.DotNetBar.ButtonItem()
        Me.biSave = New DevComponents.DotNetBar.ButtonItem()
        Me.liBrowserOptions = New DevComponents.DotNetBar.LabelItem()
        Me.cbiEdge = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cbiChrome = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cbiFirefox = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cbiCheckAll = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.atURLBlocker = New DevComponents.AdvTree.AdvTree()
        Me.chURL = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ipURLBlocker.SuspendLayout()
        CType(Me.atURLBlocker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ipURLBlocker
        '
        Me.ipURLBlocker.AutoScroll = True
        '
        '
        '
        Me.ipURLBlocker.BackgroundStyle.Class = "ItemPanel"
        Me.ipURLBlocker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipURLBlocker.ContainerControlProcessDialogKey = True
        Me.ipURLBlocker.Controls.Add(Me.sbHelp)
        Me.ipURLBlocker.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ipURLBlocker.Dock = System.Windows.Forms.DockStyle.Right
        Me.ipURLBlocker.DragDropSupport = True
        Me.ipURLBlocker.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sbiBlockMode, Me.biAdd, Me.biEdit, Me.biRemove, Me.biSave, Me.liBrowserOptions, Me.cbiEdge, Me.cbiChrome, Me.cbiFirefox, Me.cbiCheckAll, Me.ControlContainerItem2})
        Me.ipURLBlocker.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ipURLBlocker.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ipURLBlocker.Location = New System.Drawing.Point(529, 0)
        Me.ipURLBlocker.Name = "ipURLBlocker"
        Me.ipURLBlocker.ReserveLeftSpace = False
        Me.ipURLBlocker.Size = New System.Drawing.Size(211, 590)
        Me.ipURLBlocker.TabIndex = 5
        '
        'sbHelp
        '
        Me.sbHelp.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sbHelp.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sbHelp.Location = New System.Drawing.Point(91, 294)
        Me.sbHelp.Name = "sbHelp"
        Me.sbHelp.Size = New System.Drawing.Size(28, 28)
        Me.sbHelp.Symbol = ""
        Me.sbHelp.TabIndex = 115
        '
        'sbiBlockMode
        '
        Me.sbiBlockMode.ButtonHeight = 28
        Me.sbiBlockMode.ButtonWidth = 200
        Me.sbiBlockMode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.sbiBlockMode.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.sbiBlockMode.Name = "sbiBlockMode"
        Me.sbiBlockMode.OffText = ""
        Me.sbiBlockMode.OnText = ""
        '
        'biAdd
        '
        Me.biAdd.AutoExpandOnClick = True
        Me.biAdd.BeginGroup = True
        Me.biAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biAdd.Name = "biAdd"
        Me.biAdd.Symbol = ""
        Me.biAdd.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biAdd.Text = "新增域名"
        '
        'biEdit
        '
        Me.biEdit.AutoExpandOnClick = True
        Me.biEdit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biEdit.Name = "biEdit"
        Me.biEdit.Symbol = ""
        Me.biEdit.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biEdit.Text = "編輯"
        '
        'biRemove
        '
        Me.biRemove.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biRemove.Name = "biRemove"
        Me.biRemove.Symbol = ""
        Me.biRemove.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biRemove.Text = "移除"
        '
        'biSave
        '
        Me.biSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biSave.Name = "biSave"
        Me.biSave.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlS)
        Me.biSave.Symbol = ""
        Me.biSave.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biSave.Text = "儲存"
        '
        'liBrowserOptions
        '
        Me.liBrowserOptions.BeginGroup = True
        Me.liBrowserOptions.Name = "liBrowserOptions"
        Me.liBrowserOptions.Symbol = ""
        Me.liBrowserOptions.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.liBrowserOptions.Text = "已啟用瀏覽器設定"
        '
        'cbiEdge
        '
        Me.cbiEdge.CheckSignSize = New System.Drawing.Size(16, 16)
        Me.cbiEdge.Name = "cbiEdge"
        Me.cbiEdge.Text = "Edge"
        '
        'cbiChrome
        '
        Me.cbiChrome.CheckSignSize = New System.Drawing.Size(16, 16)
        Me.cbiChrome.Name = "cbiChrome"
        Me.cbiChrome.Text = "Chrome"
        '
        'cbiFirefox
        '
        Me.cbiFirefox.CheckSignSize = New System.Drawing.Size(16, 16)
        Me.cbiFirefox.Name = "cbiFirefox"
        Me.cbiFirefox.Text = "Firefox"
        '
        'cbiCheckAll
        '
        Me.cbiCheckAll.BeginGroup = True
        Me.cbiCheckAll.CheckSignSize = New System.Drawing.Size(16, 16)
        Me.cbiCheckAll.Name = "cbiCheckAll"
        Me.cbiCheckAll.Text = "全選/全不選"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.sbHelp
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'atURLBlocker
        '
        Me.atURLBlocker.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.atURLBlocker.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.atURLBlocker.BackgroundStyle.Class = "TreeBorderKey"
        Me.atURLBlocker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.atURLBlocker.Columns.Add(Me.chURL)
        Me.atURLBlocker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.atURLBlocker.DoubleClickTogglesNode = False
        Me.atURLBlocker.DragDropEnabled = False
        Me.atURLBlocker.DragDropNodeCopyEnabled = False
        Me.atURLBlocker.ExpandWidth = 0
        Me.atURLBlocker.GridColumnLines = False
        Me.atURLBlocker.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.atURLBlocker.Location = New System.Drawing.Point(0, 0)
        Me.atURLBlocker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.atURLBlocker.Name = "atURLBlocker"
        Me.atURLBlocker.NodesConnector = Me.NodeConnector1
        Me.atURLBlocker.NodeStyle = Me.ElementStyle1
        Me.atURLBlocker.PathSeparator = ";"
        Me.atURLBlocker.Size = New System.Drawing.Size(529, 590)
        Me.atURLBlocker.Styles.Add(Me.ElementStyle1)
        Me.atURLBlocker.Styles.Add(Me.ElementStyle2)
        Me.atURLBlocker.TabIndex = 6
        '
        'chURL
        '
        Me.chURL.Name = "chURL"
        Me.chURL.Text = "域名"
        Me.chURL.Width.Absolute = 480
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.WindowText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.WindowText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ElementStyle2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.ElementStyle2.BackColorGradientAngle = 90
        Me.ElementStyle2.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderBottomWidth = 1
        Me.ElementStyle2.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle2.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderLeftWidth = 1
        Me.ElementStyle2.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderRightWidth = 1
        Me.ElementStyle2.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderTopWidth = 1
        Me.ElementStyle2.CornerDiameter = 4
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Description = "Blue"
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.PaddingBottom = 1
        Me.ElementStyle2.PaddingLeft = 1
        Me.ElementStyle2.PaddingRight = 1
        Me.ElementStyle2.PaddingTop = 1
        Me.ElementStyle2.TextColor = System.Drawing.Color.Black
        '
        'FrmURLBlocker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(740, 590)
        Me.Controls.Add(Me.atURLBlocker)
        Me.Controls.Add(Me.ipURLBlocker)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmURLBlocker"
        Me.ipURLBlocker.ResumeLayout(False)
        CType(Me.atURLBlocker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ipURLBlocker As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents sbHelp As DevComponents.DotNetBar.Controls.SymbolBox
    Friend WithEvents sbiBlockMode As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents biAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biEdit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biRemove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents liBrowserOptions As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cbiEdge As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents cbiChrome As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents cbiFirefox As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents cbiCheckAll As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents atURLBlocker As DevComponents.AdvTree.AdvTree
    Friend WithEvents chURL As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
End Class
