Imports DevComponents.AdvTree
Imports Microsoft.Win32

Module Module_URLBlocker

    ' Keeps the blocked domains under HKEY_CURRENT_USER\Software\<configKeyName>\URLBlocker and
    ' writes them as the browsers' URL policies under HKEY_CURRENT_USER\SOFTWARE\Policies.
    Public Class URLBlocker

        Public Enum EnumBlockedBrowsers
            Edge
            Chrome
            Firefox
        End Enum

        Private Const c_strPolicies As String = "SOFTWARE\Policies\"

        Private ReadOnly o_Tree As AdvTree

        ' The node images of a checked (applied) and of an unchecked domain.
        Public ReadOnly imgBlocked As Image = NewImage(Color.Firebrick)
        Public ReadOnly imgURL As Image = NewImage(Color.SteelBlue)

        Public Sub New(atTree As AdvTree)
            o_Tree = atTree
        End Sub

        Private Shared Function NewImage(c As Color) As Image
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(c)
            End Using
            Return bmp
        End Function

        Private Shared Function SettingsKey() As RegistryKey
            Return Registry.CurrentUser.CreateSubKey("Software\" & WMPCL.configKeyName & "\URLBlocker")
        End Function

        ' Fills the tree with the saved domains; bChecked returns the saved mode, True for block mode.
        Public Sub GetAllItems(ByRef bChecked As Boolean)
            Using rk As RegistryKey = SettingsKey()
                For Each strItem As String In rk.GetValue("Domains", New String() {})
                    ' Each item is "1|domain" when checked, "0|domain" when not.
                    Dim ndItem As New Node(strItem.Substring(2))
                    o_Tree.Nodes.Add(ndItem)
                    ndItem.CheckBoxVisible = True
                    ndItem.Checked = strItem.StartsWith("1")
                    ndItem.Image = If(ndItem.Checked, imgBlocked, imgURL)
                Next
                bChecked = rk.GetValue("BlockMode", 1) = 1
            End Using
        End Sub

        ' The names of the chosen browsers, as EnumBlockedBrowsers names them.
        Public Property BlockedBrowsers As List(Of String)
            Get
                Using rk As RegistryKey = SettingsKey()
                    Return New List(Of String)(DirectCast(rk.GetValue("Browsers", New String() {}), String()))
                End Using
            End Get
            Set(value As List(Of String))
                Using rk As RegistryKey = SettingsKey()
                    rk.SetValue("Browsers", value.ToArray(), RegistryValueKind.MultiString)
                End Using
            End Set
        End Property

        ' Saves the tree's domains and the mode, then writes each browser's URL policy: block mode
        ' blocks the checked domains, allow mode blocks everything but them. A browser not chosen
        ' has no policy.
        Public Sub SetAllBrowsers(bBlockMode As Boolean, bEdge As Boolean, bChrome As Boolean, bFirefox As Boolean)
            Dim lsItems As New List(Of String)
            Dim lsChecked As New List(Of String)
            For Each ndItem As Node In o_Tree.Nodes
                lsItems.Add(If(ndItem.Checked, "1|", "0|") & ndItem.Text)
                If ndItem.Checked Then lsChecked.Add(ndItem.Text)
            Next
            Using rk As RegistryKey = SettingsKey()
                rk.SetValue("Domains", lsItems.ToArray(), RegistryValueKind.MultiString)
                rk.SetValue("BlockMode", If(bBlockMode, 1, 0), RegistryValueKind.DWord)
            End Using

            SetPolicy(bEdge, bBlockMode, "Microsoft\Edge\URLBlocklist", "Microsoft\Edge\URLAllowlist", lsChecked, "*")
            SetPolicy(bChrome, bBlockMode, "Google\Chrome\URLBlocklist", "Google\Chrome\URLAllowlist", lsChecked, "*")
            SetPolicy(bFirefox, bBlockMode, "Mozilla\Firefox\WebsiteFilter\Block", "Mozilla\Firefox\WebsiteFilter\Exceptions",
                      lsChecked.ConvertAll(Function(s) "*://" & s & "/*"), "<all_urls>")
        End Sub

        Private Shared Sub SetPolicy(bEnabled As Boolean, bBlockMode As Boolean, strBlockKey As String, strAllowKey As String, lsPatterns As List(Of String), strAll As String)
            WriteList(strBlockKey, If(Not bEnabled, Nothing, If(bBlockMode, lsPatterns, New List(Of String) From {strAll})))
            WriteList(strAllowKey, If(bEnabled AndAlso Not bBlockMode, lsPatterns, Nothing))
        End Sub

        ' The list as the numbered values "1", "2", …; Nothing removes it.
        Private Shared Sub WriteList(strKey As String, lsValues As List(Of String))
            Registry.CurrentUser.DeleteSubKeyTree(c_strPolicies & strKey, False)
            If lsValues Is Nothing Then Return
            Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey(c_strPolicies & strKey)
                For i As Integer = 0 To lsValues.Count - 1
                    rk.SetValue((i + 1).ToString(), lsValues(i))
                Next
            End Using
        End Sub

    End Class

End Module
