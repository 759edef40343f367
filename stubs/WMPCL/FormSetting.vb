' Stand-in for WMPCL's form settings (see WMVariable.vb): window, panel and column sizes kept under
' HKEY_CURRENT_USER\Software\<key>, and small helpers for the forms' controls.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports Microsoft.Win32

Public Class FormSetting

    Private Shared iNodeHeight As Integer

    Friend Shared Function Key(strKey As String) As RegistryKey
        Return Registry.CurrentUser.CreateSubKey("Software\" & strKey)
    End Function

    ' A size at 96 DPI, scaled to the screen's DPI.
    Friend Shared Function ScaleByDPI(iSize As Integer) As Integer
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Return CInt(iSize * g.DpiX / 96)
        End Using
    End Function

    ' Applies the font size saved as FontSize under the program's key.
    Public Shared Sub SetFormAllControlsFontSize(frm As Form)
        Dim sSize As Single = CSng(Key(configKeyName).GetValue("FontSize", frm.Font.Size))
        frm.Font = New Font(frm.Font.FontFamily, sSize, frm.Font.Style)
    End Sub

    Public Shared Sub SetMDIClientFlat(frm As Form)
        For Each c As Control In frm.Controls
            If TypeOf c Is MdiClient Then c.BackColor = SystemColors.Window
        Next
    End Sub

    ' Bounds and window state, as x,y,width,height,state in the value named after the form.
    Public Shared Sub SetWindowStatus(frm As Form, strKey As String)
        Dim strStatus As String = Key(strKey).GetValue(frm.Name, "")
        If strStatus = "" Then Return
        Dim i() As Integer = Array.ConvertAll(strStatus.Split(","c), Function(s) CInt(s))
        frm.StartPosition = FormStartPosition.Manual
        frm.Bounds = New Rectangle(i(0), i(1), i(2), i(3))
        frm.WindowState = CType(i(4), FormWindowState)
    End Sub

    Public Shared Sub WriteWindowStatus(frm As Form, strKey As String)
        Dim r As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        Key(strKey).SetValue(frm.Name, String.Join(",", r.X, r.Y, r.Width, r.Height, CInt(frm.WindowState)))
    End Sub

    Public Shared Sub SetItemPanelWidthByReg(ip As ItemPanel, strKey As String)
        ip.Width = Key(strKey).GetValue(ip.Name & "Width", ip.Width)
    End Sub

    Public Shared Sub WriteItemPanelWidth(ip As ItemPanel, strKey As String)
        Key(strKey).SetValue(ip.Name & "Width", ip.Width)
    End Sub

    Public Shared Sub SetItemPanelButtonSizeByDPI(ip As ItemPanel, iSpacing As Integer, iButtonHeight As Integer)
        ip.ItemSpacing = ScaleByDPI(iSpacing)
        For Each bi As ButtonItem In ip.Items.OfType(Of ButtonItem)
            bi.FixedSize = New Size(0, ScaleByDPI(iButtonHeight))
        Next
    End Sub

    Public Shared Sub WaitCursor(bWait As Boolean, frm As Form, ctl As Control)
        frm.UseWaitCursor = bWait
        If ctl IsNot Nothing Then ctl.UseWaitCursor = bWait
    End Sub

    ' Checks the clicked button and unchecks the panel's other buttons.
    Public Shared Sub KeepClickedSelected(ip As ItemPanel, biClicked As ButtonItem)
        For Each bi As ButtonItem In ip.Items.OfType(Of ButtonItem)
            bi.Checked = bi Is biClicked
        Next
    End Sub

    ' Creates the form as a borderless, maximized MDI child of the parent and shows it, unless the
    ' variable holds one that is not disposed; that one is activated.
    Public Shared Sub LoadActivateMDIForm(Of T As {Form, New})(ByRef frm As T, frmParent As Form)
        If frm Is Nothing OrElse frm.IsDisposed Then
            frm = New T With {.MdiParent = frmParent, .FormBorderStyle = FormBorderStyle.None, .WindowState = FormWindowState.Maximized}
            frm.Show()
        Else
            frm.Activate()
        End If
    End Sub

    ' The column widths saved under the key, in values named after the tree and the column.
    Public Shared Sub SetAdvTreeColumnWidths(at As AdvTree, strKey As String, bAutoSize As Boolean)
        For Each ch As DevComponents.AdvTree.ColumnHeader In at.Columns
            ch.Width.Absolute = Key(strKey).GetValue(at.Name & ch.Name & "Width", ch.Width.Absolute)
        Next
    End Sub

    Public Shared Sub SetAdvTreeNodeSpacing(at As AdvTree)
        at.Indent = ScaleByDPI(19)
    End Sub

    Public Shared Sub PrepareAdvTreeNodeHeightContext()
        iNodeHeight = ScaleByDPI(20)
    End Sub

    Public Shared Sub SetAdvTreeNodeHeightFromContext(n As Node)
        n.TreeView.ItemHeight = iNodeHeight
    End Sub

    Public Shared Sub SetAdvTreeCheckboxImages(at As AdvTree)
        at.CheckBoxes = True
    End Sub

    Public Shared Sub SetCheckBoxItemImages(cbi As CheckBoxItem)
        cbi.CheckSignSize = New Size(ScaleByDPI(cbi.CheckSignSize.Width), ScaleByDPI(cbi.CheckSignSize.Height))
    End Sub

    Public Shared Sub SetSwitchButtonSizeByDPI(sbi As SwitchButtonItem)
        sbi.ButtonHeight = ScaleByDPI(sbi.ButtonHeight)
    End Sub

End Class
