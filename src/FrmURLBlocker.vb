' This form edits a list of domains in the atURLBlocker tree. It also lets the user pick block or
' allow mode and which of three browsers the list applies to, and hands those settings to a
' Module_URLBlocker.URLBlocker built around the same tree. Load localizes the text and styles the
' controls. It then creates the URLBlocker, fills the tree and the mode switch, and ticks the
' browser boxes before setting isInitialized. Tree events keep each node's image in step with its
' checkbox, validate edited text and call SetControlStatus. SetControlStatus derives the check-all
' state and the Edit and Remove buttons from node counts.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports WMPCL

Public Class FrmURLBlocker
    Private o_URLBlocker As Module_URLBlocker.URLBlocker

    ''' <summary>
    ''' Becomes True only as the last step of Load, so CbiCheckAll_Click leaves the nodes alone
    ''' until loading has finished.
    ''' </summary>
    Private isInitialized As Boolean

    ''' <summary>
    ''' These Traditional Chinese defaults stay in use only when the current language is TW;
    ''' otherwise MultiLanguage overwrites them.
    ''' </summary>
    Private strURLBlockerTitle As String = "封鎖網站"
    Private strURLBlockerDescription As String = "開啟後，已啟用瀏覽器將自動封鎖列表中的網域。"
    Private strBlockModeText As String = "已封鎖模式"
    Private strAllowModeText As String = "已允許模式"
    Private strSettingCompletedMsg As String = "設定儲存完畢及已套用"
    Private strDuplicateItemMsg As String = "重複的條目"

    Private Sub FrmURLBlocker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MultiLanguage()

        SetControlProperty()

        ShowHelpTip.SetSuperTooltipText(sbHelp, strURLBlockerDescription, strURLBlockerTitle, "", Nothing, Nothing, Nothing, 500, Nothing, eTooltipColor.System, 2, 180, Nothing)

        sbiBlockMode.ButtonWidth = ipURLBlocker.Width
        sbiBlockMode.OffText = strBlockModeText
        sbiBlockMode.OnText = strAllowModeText
        ' Has to exist before GetAllItems and before any tree handler reads imgBlocked or imgURL.
        o_URLBlocker = New Module_URLBlocker.URLBlocker(atURLBlocker)

        Dim bChecked As Boolean
        o_URLBlocker.GetAllItems(bChecked)
        ' The switch stores the inverse of the loaded flag, with OffText as block mode. For
        ' example, bChecked True gives Value False and shows the block text. Save sends Not Value,
        ' so it passes True back.
        sbiBlockMode.Value = Not bChecked

        ' Browser names are matched against enum names as strings, and any other string is
        ' ignored. Boxes are only ever set to True here, never cleared.
        For Each strBrowser As String In o_URLBlocker.BlockedBrowsers
            If strBrowser = Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Edge.ToString Then
                cbiEdge.Checked = True
            End If
            If strBrowser = Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Chrome.ToString Then
                cbiChrome.Checked = True
            End If
            If strBrowser = Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Firefox.ToString Then
                cbiFirefox.Checked = True
            End If
        Next

        ' Runs before isInitialized is set, so check-all state and button enabling reflect the
        ' loaded nodes.
        SetControlStatus()

        isInitialized = True

    End Sub

    Private Sub MultiLanguage()

        ' Every localized text and string is kept as is for TW and replaced otherwise.
        If WMPCL.MultiLanguage.CurrentLanguage <> WMPCL.MultiLanguage.LanguageType.TW.ToString Then
            WMPCL.MultiLanguage.ComponentUpdateLangText(biAdd, 87)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biEdit, 122)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biRemove, 45)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biSave, 47)
            WMPCL.MultiLanguage.ComponentUpdateLangText(liBrowserOptions, 3056)
            WMPCL.MultiLanguage.ComponentUpdateLangText(cbiCheckAll, 1390)

            WMPCL.MultiLanguage.StringUpdateLangText(strURLBlockerTitle, 3055)
            WMPCL.MultiLanguage.StringUpdateLangText(strURLBlockerDescription, 3057)
            WMPCL.MultiLanguage.StringUpdateLangText(strBlockModeText, 3058)
            WMPCL.MultiLanguage.StringUpdateLangText(strAllowModeText, 3059)
            WMPCL.MultiLanguage.StringUpdateLangText(strSettingCompletedMsg, 456)
            WMPCL.MultiLanguage.StringUpdateLangText(strDuplicateItemMsg, 3027)
        End If

    End Sub

    Private Sub SetControlProperty()

        FormSetting.SetFormAllControlsFontSize(Me)

        FormSetting.SetAdvTreeColumnWidths(atURLBlocker, configKeyName, False)
        FormSetting.SetAdvTreeNodeSpacing(atURLBlocker)
        FormSetting.PrepareAdvTreeNodeHeightContext()
        FormSetting.SetAdvTreeCheckboxImages(atURLBlocker)

        FormSetting.SetCheckBoxItemImages(cbiEdge)
        FormSetting.SetCheckBoxItemImages(cbiChrome)
        FormSetting.SetCheckBoxItemImages(cbiFirefox)
        FormSetting.SetCheckBoxItemImages(cbiCheckAll)
        FormSetting.SetSwitchButtonSizeByDPI(sbiBlockMode)

        SetDotNetBar.SetSymbolIconColor(Me)

    End Sub

    Private Sub BiAddDomain_Click(sender As Object, e As EventArgs) Handles biAdd.Click

        Dim ndNewNode As New DevComponents.AdvTree.Node("NewDomain")
        atURLBlocker.Nodes.Add(ndNewNode)

        ' A new node starts checked with the blocked image, the same pairing that AfterCheck
        ' keeps. BeginEdit then sends its text through AfterCellEditComplete.
        ndNewNode.Checked = True
        ndNewNode.Image = o_URLBlocker.imgBlocked
        ndNewNode.CheckBoxVisible = True

        FormSetting.SetAdvTreeNodeHeightFromContext(ndNewNode)

        ndNewNode.BeginEdit()

    End Sub

    Private Sub BiSave_Click(sender As Object, e As EventArgs) Handles biSave.Click

        ' The switch value is inverted here to undo the inversion made at load.
        o_URLBlocker.SetAllBrowsers(Not sbiBlockMode.Value, cbiEdge.Checked, cbiChrome.Checked, cbiFirefox.Checked)

        ' Rebuilt from the boxes in Edge, Chrome, Firefox order, using the same enum names that
        ' Load compares against.
        Dim lsBrw As New List(Of String)
        If cbiEdge.Checked = True Then
            lsBrw.Add(Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Edge.ToString)
        End If
        If cbiChrome.Checked = True Then
            lsBrw.Add(Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Chrome.ToString)
        End If
        If cbiFirefox.Checked = True Then
            lsBrw.Add(Module_URLBlocker.URLBlocker.EnumBlockedBrowsers.Firefox.ToString)
        End If
        o_URLBlocker.BlockedBrowsers = lsBrw

        ShowHelpTip.ShowToastNotification(Me, strSettingCompletedMsg, 3000, eToastPosition.MiddleCenter, False, False)

    End Sub

    Private Sub BiRemove_Click(sender As Object, e As EventArgs) Handles biRemove.Click

        ' biRemove is enabled only while SetControlStatus counts a selected node.
        atURLBlocker.SelectedNode.Remove()
        SetControlStatus()

    End Sub

    Private Sub BiEdit_Click(sender As Object, e As EventArgs) Handles biEdit.Click

        atURLBlocker.SelectedNode.BeginEdit()

    End Sub

    Private Sub AtURLBlocker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles atURLBlocker.SelectedIndexChanged

        SetControlStatus()

    End Sub

    Private Sub AtURLBlocker_AfterCheck(sender As Object, e As AdvTreeCellEventArgs) Handles atURLBlocker.AfterCheck

        ' The cell's parent is the node that owns the checkbox. Checked shows imgBlocked and
        ' unchecked shows imgURL.
        Dim ndCurrent As DevComponents.AdvTree.Node = e.Cell.Parent

        If ndCurrent.Checked = True Then
            ndCurrent.Image = o_URLBlocker.imgBlocked
        Else
            ndCurrent.Image = o_URLBlocker.imgURL
        End If

        SetControlStatus()

    End Sub

    Private Sub atURLBlocker_AfterCellEditComplete(sender As Object, e As CellEditEventArgs) Handles atURLBlocker.AfterCellEditComplete

        ' Empty text cancels the edit and deletes the node, so an added entry left blank does not
        ' stay in the list.
        If e.NewText <> "" Then
            ' The text is normalized first, so both the domain test and the duplicate test see the
            ' cleaned value.
            e.NewText = MyClsRegex.GetMatchedDomain(e.NewText)

            Dim ndCurrent As DevComponents.AdvTree.Node = e.Cell.Parent

            ' The domain check applies only to edits in the chURL column. A failing node is
            ' removed without cancelling the edit.
            If e.Cell.ColumnHeader Is chURL Then
                If MyClsRegex.IsDomain(e.NewText) = False Then
                    ndCurrent.Remove()
                    Return
                End If
            End If

            ' Only top-level nodes are compared, and case is ignored. For example, with
            ' "Example.com" present, entering "example.com" shows the duplicate toast for 4000 ms
            ' and removes the new node.
            For Each ndOther As DevComponents.AdvTree.Node In atURLBlocker.Nodes
                If Not ndOther Is e.Cell.Parent Then
                    If e.NewText.ToLower = ndOther.Text.ToLower Then
                        ShowHelpTip.ShowToastNotification(Me, strDuplicateItemMsg, 4000, eToastPosition.MiddleCenter, False, False)
                        e.Cancel = True
                        e.Cell.Parent.Remove()
                        Return
                    End If
                End If
            Next

        Else
            e.Cancel = True
            e.Cell.Parent.Remove()
            Return
        End If

        SetControlStatus()

    End Sub

    Private Sub CbiBrowser_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles cbiEdge.CheckedChanged,
                                                                                                                      cbiChrome.CheckedChanged,
                                                                                                                      cbiFirefox.CheckedChanged

        Dim ck As CheckBoxItem = sender
        ' At least one browser always stays ticked. If Chrome is the only box checked and the user
        ' unchecks it, all three are False, so the sender is set back to True.
        If cbiEdge.Checked = False AndAlso cbiChrome.Checked = False AndAlso cbiFirefox.Checked = False Then
            ck.Checked = True
        End If

    End Sub

    Private Sub CbiCheckAll_Click(sender As Object, e As EventArgs) Handles cbiCheckAll.Click

        ' During load the nodes are not changed, but SetControlStatus still runs.
        If isInitialized = True Then
            ' Read once: each node's AfterCheck recomputes the box's state while the loop runs.
            Dim bChecked As Boolean = cbiCheckAll.Checked
            For Each ndCurrent As DevComponents.AdvTree.Node In atURLBlocker.Nodes
                ndCurrent.Checked = bChecked
            Next
        End If

        SetControlStatus()

    End Sub

    Private Sub SetControlStatus()

        ' The first count is used as the total, the second as the checked count compared against
        ' it, and the third decides whether Edit and Remove can act.
        Dim iAll As Integer = SetAdvTree.GetAllNodeCounts(atURLBlocker.Nodes, True, False, False, False, -1, -1)
        Dim iChecked As Integer = SetAdvTree.GetAllNodeCounts(atURLBlocker.Nodes, True, True, False, False, -1, -1)
        Dim iSelected As Integer = SetAdvTree.GetAllNodeCounts(atURLBlocker.Nodes, True, False, False, True, -1, -1)
        If iAll > 0 Then
            cbiCheckAll.Enabled = True

            ' Three nodes with none checked give Unchecked, one checked gives Indeterminate, and
            ' all three give Checked.
            If iChecked = 0 Then
                cbiCheckAll.CheckState = CheckState.Unchecked
            ElseIf iChecked > 0 AndAlso iChecked < iAll Then
                cbiCheckAll.CheckState = CheckState.Indeterminate
            Else
                cbiCheckAll.CheckState = CheckState.Checked
            End If

            If iSelected > 0 Then
                biEdit.Enabled = True
                biRemove.Enabled = True
            Else
                biEdit.Enabled = False
                biRemove.Enabled = False
            End If
        Else
            ' An empty tree disables check-all, Edit and Remove, so the SelectedNode handlers
            ' cannot be clicked.
            cbiCheckAll.Enabled = False
            biEdit.Enabled = False
            biRemove.Enabled = False
        End If

    End Sub

End Class
