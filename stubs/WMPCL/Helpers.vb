' Stand-in for WMPCL's tree, symbol and tip helpers (see WMVariable.vb).
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Public Class SetAdvTree

    ' Counts the nodes, and their children when asked, that pass each filter that is on; -1 is no
    ' filter on the level or the image index.
    Public Shared Function GetAllNodeCounts(nodes As TreeNodeCollection, bChildren As Boolean, bChecked As Boolean, bUnchecked As Boolean, bSelected As Boolean, iLevel As Integer, iImageIndex As Integer) As Integer
        Dim iCount As Integer = 0
        For Each n As TreeNode In nodes
            If (Not bChecked OrElse n.Checked) AndAlso (Not bUnchecked OrElse Not n.Checked) AndAlso (Not bSelected OrElse n.IsSelected) AndAlso
               (iLevel = -1 OrElse n.Level = iLevel) AndAlso (iImageIndex = -1 OrElse n.ImageIndex = iImageIndex) Then iCount += 1
            If bChildren Then iCount += GetAllNodeCounts(n.Nodes, bChildren, bChecked, bUnchecked, bSelected, iLevel, iImageIndex)
        Next
        Return iCount
    End Function

End Class

Public Class SetDotNetBar

    ' Gives the symbols on the form the highlight colour.
    Public Shared Sub SetSymbolIconColor(parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is SymbolBox Then c.ForeColor = SystemColors.Highlight
            SetSymbolIconColor(c)
        Next
    End Sub

End Class

Public Class ShowHelpTip

    ' Shows the header and the body as the control's tooltip, after the delay in milliseconds.
    Public Shared Sub SetSuperTooltipText(ctl As Control, strBody As String, strHeader As String, strFooter As String, imgBody As Image, imgHeader As Image, imgFooter As Image,
                                          iDelay As Integer, objReserved As Object, color As eTooltipColor, iMaxLines As Integer, iWidth As Integer, objTag As Object)
        Dim tt As New ToolTip With {.ToolTipTitle = strHeader, .InitialDelay = iDelay}
        tt.SetToolTip(ctl, strBody)
    End Sub

    ' Shows the text centred on the form for the given milliseconds.
    Public Shared Sub ShowToastNotification(frm As Form, strText As String, iMilliseconds As Integer, position As eToastPosition, bOption1 As Boolean, bOption2 As Boolean)
        Dim lbl As New Label With {.Text = strText, .AutoSize = True, .BackColor = SystemColors.Info, .Padding = New Padding(12)}
        frm.Controls.Add(lbl)
        lbl.Location = New Point((frm.ClientSize.Width - lbl.Width) \ 2, (frm.ClientSize.Height - lbl.Height) \ 2)
        lbl.BringToFront()
        Dim tmr As New Timer With {.Interval = iMilliseconds, .Enabled = True}
        AddHandler tmr.Tick, Sub()
                                 tmr.Dispose()
                                 lbl.Dispose()
                             End Sub
    End Sub

End Class
