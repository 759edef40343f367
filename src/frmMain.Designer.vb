<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ipURLManager = New DevComponents.DotNetBar.ItemPanel()
        Me.biFavChecker = New DevComponents.DotNetBar.ButtonItem()
        Me.biHostEditor = New DevComponents.DotNetBar.ButtonItem()
        Me.biURLBlocker = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar2 = New DevComponents.DotNetBar.Bar()
        Me.liStatus = New DevComponents.DotNetBar.LabelItem()
        Me.liPB = New DevComponents.DotNetBar.ProgressBarItem()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ipURLManager
        '
        Me.ipURLManager.AutoScroll = True
        Me.ipURLManager.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ipURLManager.BackgroundStyle.Class = "ItemPanel"
        Me.ipURLManager.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipURLManager.ContainerControlProcessDialogKey = True
        Me.ipURLManager.Dock = System.Windows.Forms.DockStyle.Left
        Me.ipURLManager.DragDropSupport = True
        Me.ipURLManager.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.biFavChecker, Me.biHostEditor, Me.biURLBlocker})
        Me.ipURLManager.ItemSpacing = 10
        Me.ipURLManager.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ipURLManager.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ipURLManager.Location = New System.Drawing.Point(0, 50)
        Me.ipURLManager.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ipURLManager.Name = "ipURLManager"
        Me.ipURLManager.ReserveLeftSpace = False
        Me.ipURLManager.Size = New System.Drawing.Size(202, 596)
        Me.ipURLManager.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ipURLManager.TabIndex = 57
        '
        'biFavChecker
        '
        Me.biFavChecker.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biFavChecker.FixedSize = New System.Drawing.Size(0, 37)
        Me.biFavChecker.Name = "biFavChecker"
        Me.biFavChecker.Symbol = ""
        Me.biFavChecker.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biFavChecker.Text = "最愛檢查"
        '
        'biHostEditor
        '
        Me.biHostEditor.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biHostEditor.Name = "biHostEditor"
        Me.biHostEditor.Symbol = ""
        Me.biHostEditor.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biHostEditor.Text = "Host 編輯"
        '
        'biURLBlocker
        '
        Me.biURLBlocker.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biURLBlocker.Name = "biURLBlocker"
        Me.biURLBlocker.Symbol = ""
        Me.biURLBlocker.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biURLBlocker.Text = "URL 屏蔽"
        '
        'Bar2
        '
        Me.Bar2.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar2.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.Bar2.IsMaximized = False
        Me.Bar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.liStatus, Me.liPB})
        Me.Bar2.Location = New System.Drawing.Point(202, 626)
        Me.Bar2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Bar2.Name = "Bar2"
        Me.Bar2.Size = New System.Drawing.Size(742, 20)
        Me.Bar2.Stretch = True
        Me.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar2.TabIndex = 58
        Me.Bar2.TabStop = False
        Me.Bar2.Text = "Bar2"
        '
        'liStatus
        '
        Me.liStatus.Name = "liStatus"
        Me.liStatus.SingleLineColor = System.Drawing.Color.Empty
        Me.liStatus.Stretch = True
        Me.liStatus.Width = 500
        '
        'liPB
        '
        Me.liPB.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.liPB.ChunkGradientAngle = 0.0!
        Me.liPB.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.liPB.Name = "liPB"
        Me.liPB.RecentlyUsed = False
        Me.liPB.Stretch = True
        Me.liPB.Width = 150
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(202, 50)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(2, 576)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 60
        Me.ExpandableSplitter1.TabStop = False
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("新細明體", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(944, 50)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 53
        Me.PanelEx1.Text = "最愛管理工具"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(944, 646)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.Bar2)
        Me.Controls.Add(Me.ipURLManager)
        Me.Controls.Add(Me.PanelEx1)
        Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "最愛管理工具"
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ipURLManager As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents biFavChecker As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biHostEditor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biURLBlocker As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar2 As DevComponents.DotNetBar.Bar
    Friend WithEvents liStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents liPB As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
End Class
