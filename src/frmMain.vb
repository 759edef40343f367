' Hosts the application's main window, which checks start-up conditions, localizes its menu and
' switches between three child forms. Load applies language texts and saved layout, builds the
' title and ends the process if any start-up check fails. It then opens the first child view.
' Item-panel clicks route to one cached child form per button. On close, the window state and
' panel width are written back under the same configKeyName that SetControlProperty reads.
Imports WMPCL.WMVariable

Public Class frmMain
    Private o_frmFavChecker As frmFavChecker
    Private o_frmHostEditor As frmHostEditor
    Private o_frmURLBlocker As FrmURLBlocker

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MultiLanguage()
        SetControlProperty()

        '----設定表單標題顯示程式名稱和版本 Major.Minor.Build
        Me.Text = String.Format(c_cAppName, appTitle, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        '--Windows 作業系統版本 / 單一程式開啟 / 註冊檢查 / 密碼檢查
        If WMPCL.DetectWindowsVersion.WindowsVersionOK = False OrElse _
            WMPCL.InstanceRunning.InstanceRunning OrElse _
            WMPCL.RegistrationSubscription.LocalRegistrationOK(Me) = False OrElse _
            WMPCL.StartupPassword.IsDetectPasswordOK = False Then
            ' Application.Exit only asks forms to close, so End follows to stop the process before
            ' the rest of Load runs.
            Application.Exit()
            Application.DoEvents()
            End
        End If

        '----載入子表單
        frmFavChecker.o_frmMain = Me
        ' Raises a click on the first item so a child form is open as soon as the window appears.
        biFavChecker.RaiseClick()

        '----參考 http://www.codeproject.com/Articles/4346/How-to-reduce-flicker-during-and-after-Form-load 設定表單各載入效能
        Me.Opacity = 100
    End Sub

    Private Sub MultiLanguage()
        ' Texts are replaced only for languages other than TW.
        If WMPCL.MultiLanguage.CurrentLanguage <> WMPCL.MultiLanguage.LanguageType.TW.ToString Then
            '----設定主選單(RibbonBar)語系
            appTitle = WMPCL.MultiLanguage.AssemblyTitleUpdateLangText(1029)
            WMPCL.MultiLanguage.ComponentUpdateLangText(PanelEx1, 1030)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biFavChecker, 1034)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biHostEditor, 1035)
            WMPCL.MultiLanguage.ComponentUpdateLangText(biURLBlocker, 1031)
        End If
    End Sub

    Private Sub SetControlProperty()
        '----設定表單所有控制項字體大小
        WMPCL.FormSetting.SetFormAllControlsFontSize(Me)
        '----設定MDI容器外觀
        WMPCL.FormSetting.SetMDIClientFlat(Me)
        '----記錄表單狀態
        WMPCL.FormSetting.SetWindowStatus(Me, configKeyName)
        '----設定ItemPanel寬度
        WMPCL.FormSetting.SetItemPanelWidthByReg(ipURLManager, configKeyName)
        '----依DPI設定ItemPanel按鈕大小
        WMPCL.FormSetting.SetItemPanelButtonSizeByDPI(ipURLManager, 7, 38)
        '----Dotnetbar顏色框必須用代碼+Button.Symbolcolor+GetColorByScheme
        WMPCL.SetDotNetBar.SetSymbolIconColor(Me)
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' These writes mirror the reads in SetControlProperty.
        WMPCL.FormSetting.WriteWindowStatus(Me, configKeyName)
        WMPCL.FormSetting.WriteItemPanelWidth(ipURLManager, configKeyName)

        Application.Exit()
        Application.DoEvents()
        End
    End Sub

    '----載入子表單
    Public Sub ipURLManager_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ipURLManager.ItemClick
        ' Clicks from anything that is not a ButtonItem are ignored.
        If TypeOf sender Is DevComponents.DotNetBar.ButtonItem Then
            WMPCL.FormSetting.WaitCursor(True, Me, Nothing)
            '----取得觸發表單
            Dim iButton As DevComponents.DotNetBar.ButtonItem = sender
            '----保持按下的Item元件
            WMPCL.FormSetting.KeepClickedSelected(ipURLManager, iButton)
            '----設定狀態列文字資訊
            liStatus.Text = iButton.Text
            '----切換表單
            Select Case True
                ' Select Case True takes the first case whose reference test is True.
                Case iButton Is biFavChecker
                    WMPCL.FormSetting.LoadActivateMDIForm(Of frmFavChecker)(o_frmFavChecker, Me)
                Case iButton Is biHostEditor
                    WMPCL.FormSetting.LoadActivateMDIForm(Of frmHostEditor)(o_frmHostEditor, Me)
                Case iButton Is biURLBlocker
                    WMPCL.FormSetting.LoadActivateMDIForm(Of FrmURLBlocker)(o_frmURLBlocker, Me)
            End Select
            ' Restores the cursor set at the start of this handler.
            WMPCL.FormSetting.WaitCursor(False, Me, Nothing)
        End If
    End Sub

End Class
