Imports System.Reflection
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports Microsoft.Win32

' FrmURLBlocker's jobs, on the form shown as the program opens it, in English.
Public Class URLBlockerTests
    Implements IDisposable

    ''' <summary>
    ''' Browser policy keys under HKCU\SOFTWARE\Policies that saving writes, cleared before and
    ''' after each test so no test sees another's.
    ''' </summary>
    Private Shared ReadOnly strPolicyKeys() As String = {"Microsoft\Edge", "Google\Chrome", "Mozilla\Firefox"}
    Private ReadOnly lsForms As New List(Of FrmURLBlocker)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this is per-test setup; False lets
    ''' DeleteSubKeyTree pass over keys that don't exist.
    ''' </summary>
    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & WMPCL.configKeyName, False)
        For Each strKey As String In strPolicyKeys
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Policies\" & strKey, False)
        Next
        ' Language under the program's key decides CurrentLanguage, so each test starts in English
        ' unless it calls SetLanguage again.
        SetLanguage("en_US")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        lsForms.ForEach(Sub(f) f.Dispose())
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & WMPCL.configKeyName, False)
        For Each strKey As String In strPolicyKeys
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Policies\" & strKey, False)
        Next
    End Sub

    Private Shared Sub SetLanguage(strLanguage As String)
        Registry.CurrentUser.CreateSubKey("Software\" & WMPCL.configKeyName).SetValue("Language", strLanguage)
    End Sub

    ''' <summary>
    ''' Shows the form and pumps messages before the test reads it; reopening after a save is how
    ''' tests see what was stored.
    ''' </summary>
    Private Function Open() As FrmURLBlocker
        Dim frm As New FrmURLBlocker()
        lsForms.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' A user's click on the item's control in the panel.
    Private Shared Sub UserClick(frm As FrmURLBlocker, item As BaseItem)
        ' Finds the panel's hosted control by matching Text, so with two items of the same Text
        ' the first one is taken.
        Dim ctl As Control = frm.ipURLBlocker.Controls.Cast(Of Control).First(Function(c) c.Text = item.Text)
        ' OnClick is protected, so reflection raises it on the hosted control, as a mouse click
        ' would, rather than on the item.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' Types the text into the open editor of the node and ends the edit.
    Private Shared Sub TypeAndEndEdit(frm As FrmURLBlocker, n As TreeNode, strText As String)
        ' Exactly one TextBox is expected in the tree while a node is being edited; Single throws
        ' otherwise.
        frm.atURLBlocker.Controls.OfType(Of TextBox).Single().Text = strText
        ' False commits the edit rather than cancelling it, so the form's rules act on the typed
        ' text.
        n.EndEdit(False)
        Application.DoEvents()
    End Sub

    Private Shared Function AddDomain(frm As FrmURLBlocker, strText As String) As Node
        UserClick(frm, frm.biAdd)
        Dim n As Node = frm.atURLBlocker.Nodes(frm.atURLBlocker.Nodes.Count - 1)
        TypeAndEndEdit(frm, n, strText)
        Return n
    End Function

    Private Shared Function Texts(frm As FrmURLBlocker) As String()
        Return frm.atURLBlocker.Nodes.Cast(Of Node).Select(Function(n) n.Text).ToArray()
    End Function

    Private Shared Function Policy(strKey As String) As String()
        Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Policies\" & strKey)
            ' Values are sorted by name so the array order is stable; a missing key gives Nothing,
            ' which Assert.Null checks.
            Return If(rk Is Nothing, Nothing, rk.GetValueNames().OrderBy(Function(s) s).Select(Function(s) CStr(rk.GetValue(s))).ToArray())
        End Using
    End Function

    <Fact>
    Public Sub AddDomainKeepsTheHostOfTheTypedURL()
        Dim frm As FrmURLBlocker = Open()
        ' Only the host is kept, in the case it was typed, and the new node starts checked.
        Dim n As Node = AddDomain(frm, "https://www.Example.com:8080/a?b")
        Assert.Equal({"www.Example.com"}, Texts(frm))
        Assert.True(n.Checked)
        Assert.Same(frm.atURLBlocker, n.TreeView)
    End Sub

    <Fact>
    Public Sub EditRulesRemoveInvalidEmptyAndDuplicateNodes()
        Dim frm As FrmURLBlocker = Open()
        AddDomain(frm, "example.com")
        ' An invalid or empty entry is dropped without any notice label.
        AddDomain(frm, "not a domain")
        AddDomain(frm, "")
        Assert.Equal({"example.com"}, Texts(frm))
        Assert.Empty(frm.Controls.OfType(Of Label))
        ' The same host in other case and with scheme and path counts as a duplicate: the node
        ' goes and a single label shows the message.
        AddDomain(frm, "http://EXAMPLE.com/")
        Assert.Equal({"example.com"}, Texts(frm))
        Assert.Equal("Duplicate entry", frm.Controls.OfType(Of Label).Single().Text)
    End Sub

    <Fact>
    Public Sub EditThenRemoveTheSelectedNode()
        Dim frm As FrmURLBlocker = Open()
        AddDomain(frm, "a.com")
        AddDomain(frm, "b.com")
        ' The reopened form has no node selected, so Edit and Remove start disabled and are
        ' enabled just by setting SelectedNode.
        UserClick(frm, frm.biSave)
        frm = Open()
        Assert.False(frm.biEdit.Enabled OrElse frm.biRemove.Enabled)
        Dim n As TreeNode = frm.atURLBlocker.Nodes(1)
        frm.atURLBlocker.SelectedNode = n
        Assert.True(frm.biEdit.Enabled AndAlso frm.biRemove.Enabled)
        UserClick(frm, frm.biEdit)
        TypeAndEndEdit(frm, n, "edited.org")
        Assert.Equal({"a.com", "edited.org"}, Texts(frm))
        UserClick(frm, frm.biRemove)
        Assert.Equal({"a.com"}, Texts(frm))
    End Sub

    <Fact>
    Public Sub CheckOneNodeAndCheckAll()
        Dim frm As FrmURLBlocker = Open()
        Dim n As Node = AddDomain(frm, "a.com")
        AddDomain(frm, "b.com")
        AddDomain(frm, "c.com")
        ' All checked shows Checked and a mix shows Indeterminate; an unchecked node is expected
        ' to show a different image from a checked one.
        Assert.Equal(CheckState.Checked, frm.cbiCheckAll.CheckState)
        n.Checked = False
        Assert.Equal(CheckState.Indeterminate, frm.cbiCheckAll.CheckState)
        Assert.NotEqual(frm.atURLBlocker.Nodes(1).ImageKey, n.ImageKey)
        ' From Indeterminate the first click checks every node and the second unchecks every node.
        For Each state As CheckState In {CheckState.Checked, CheckState.Unchecked}
            UserClick(frm, frm.cbiCheckAll)
            Assert.Equal(state, frm.cbiCheckAll.CheckState)
            Assert.All(frm.atURLBlocker.Nodes.Cast(Of Node), Sub(x) Assert.Equal(state = CheckState.Checked, x.Checked))
        Next
    End Sub

    <Fact>
    Public Sub TheLastBrowserCantBeUnchecked()
        Dim frm As FrmURLBlocker = Open()
        ' Edge alone is on at first, so unchecking it is refused; once Chrome is on too, Edge may
        ' go off.
        UserClick(frm, frm.cbiEdge)
        UserClick(frm, frm.cbiEdge)
        Assert.True(frm.cbiEdge.Checked)
        UserClick(frm, frm.cbiChrome)
        UserClick(frm, frm.cbiEdge)
        Assert.False(frm.cbiEdge.Checked)
    End Sub

    <Fact>
    Public Sub SaveWritesThePoliciesAndTheList()
        Dim frm As FrmURLBlocker = Open()
        AddDomain(frm, "a.com")
        AddDomain(frm, "b.org").Checked = False
        ' Edge is the only browser on, so this click is refused; Firefox is then turned on,
        ' leaving Edge and Firefox enabled.
        UserClick(frm, frm.cbiEdge)
        UserClick(frm, frm.cbiFirefox)
        UserClick(frm, frm.biSave)
        Assert.Equal({"a.com"}, Policy("Microsoft\Edge\URLBlocklist"))
        Assert.Null(Policy("Microsoft\Edge\URLAllowlist"))
        Assert.Equal({"*://a.com/*"}, Policy("Mozilla\Firefox\WebsiteFilter\Block"))
        Assert.Null(Policy("Mozilla\Firefox\WebsiteFilter\Exceptions"))
        Assert.Null(Policy("Google\Chrome\URLBlocklist"))
        Assert.Equal("Settings saved and applied", frm.Controls.OfType(Of Label).Single().Text)

        ' Reopening reads back the list, each node's check state, the browsers and the mode from
        ' what was saved.
        frm = Open()
        Assert.Equal({"a.com", "b.org"}, Texts(frm))
        Assert.Equal({True, False}, frm.atURLBlocker.Nodes.Cast(Of Node).Select(Function(n) n.Checked))
        Assert.Equal({True, False, True}, {frm.cbiEdge.Checked, frm.cbiChrome.Checked, frm.cbiFirefox.Checked})
        Assert.False(frm.sbiBlockMode.Value)

        ' Allow mode, saved with Ctrl+S.
        UserClick(frm, frm.sbiBlockMode)
        ' OnKeyDown is protected; invoking it on the form with Ctrl+S is expected to save just as
        ' the Save item does.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(Keys.Control Or Keys.S)})
        ' Allow mode blocks everything, * for Edge and <all_urls> for Firefox, and writes the
        ' checked domains as the exceptions.
        Assert.Equal({"*"}, Policy("Microsoft\Edge\URLBlocklist"))
        Assert.Equal({"a.com"}, Policy("Microsoft\Edge\URLAllowlist"))
        Assert.Equal({"<all_urls>"}, Policy("Mozilla\Firefox\WebsiteFilter\Block"))
        Assert.Equal({"*://a.com/*"}, Policy("Mozilla\Firefox\WebsiteFilter\Exceptions"))
        Assert.Null(Policy("Google\Chrome\URLAllowlist"))
        ' The mode is stored as well, so a newly opened form starts in allow mode.
        Assert.True(Open().sbiBlockMode.Value)
    End Sub

    <Fact>
    Public Sub EnglishTextsReplaceTheDesignerOnes()
        ' The description text is a private instance field, so it is read through reflection.
        Dim strField As FieldInfo = GetType(FrmURLBlocker).GetField("strURLBlockerDescription", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim frm As FrmURLBlocker = Open()
        Assert.Equal({"Add Domain", "Edit", "Remove", "Save", "Enabled Browsers", "Check All/None", "Block mode", "Allow mode"},
                     {frm.biAdd.Text, frm.biEdit.Text, frm.biRemove.Text, frm.biSave.Text, frm.liBrowserOptions.Text, frm.cbiCheckAll.Text, frm.sbiBlockMode.OffText, frm.sbiBlockMode.OnText})
        Assert.Equal("When on, the enabled browsers block the domains in the list.", strField.GetValue(frm))
        ' Only forms opened after Language changes are checked for the TW texts.
        SetLanguage("TW")
        frm = Open()
        Assert.Equal({"新增域名", "已封鎖模式"}, {frm.biAdd.Text, frm.sbiBlockMode.OffText})
        Assert.Equal("開啟後，已啟用瀏覽器將自動封鎖列表中的網域。", strField.GetValue(frm))
    End Sub

End Class
