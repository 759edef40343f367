' Stand-in for WMPCL's language texts (see WMVariable.vb): UTF-8 lines id=text in
' Language\<language>.txt beside the program. An id that the file lacks leaves a text as it was.
Imports System.Globalization
Imports System.IO

Public Class MultiLanguage

    Public Enum LanguageType
        TW
        en_US
    End Enum

    ' The value Language under the program's key, else the user interface culture's.
    Public Shared ReadOnly Property CurrentLanguage As String
        Get
            Dim strLanguage As String = FormSetting.Key(configKeyName).GetValue("Language", "")
            If strLanguage <> "" Then Return strLanguage
            Dim strCulture As String = CultureInfo.CurrentUICulture.Name
            If strCulture = "zh-TW" OrElse strCulture = "zh-HK" OrElse strCulture.StartsWith("zh-Hant") Then Return LanguageType.TW.ToString
            Return LanguageType.en_US.ToString
        End Get
    End Property

    Private Shared Function LangText(iID As Integer, strDefault As String) As String
        Dim strFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", CurrentLanguage & ".txt")
        If File.Exists(strFile) Then
            For Each strLine As String In File.ReadAllLines(strFile)
                If strLine.StartsWith(iID & "=") Then Return strLine.Substring(strLine.IndexOf("="c) + 1)
            Next
        End If
        Return strDefault
    End Function

    Public Shared Function AssemblyTitleUpdateLangText(iID As Integer) As String
        Return LangText(iID, appTitle)
    End Function

    ' Sets the Text of a control or an item.
    Public Shared Sub ComponentUpdateLangText(component As Object, iID As Integer)
        component.Text = LangText(iID, component.Text)
    End Sub

    Public Shared Sub StringUpdateLangText(ByRef str As String, iID As Integer)
        str = LangText(iID, str)
    End Sub

End Class
