Imports System.Text.RegularExpressions

Public Class MyClsRegex

    ' The host of a bare domain or of a URL with scheme, user, port, path or query.
    Private Shared ReadOnly rxHost As New Regex("^(?>(?:[a-z][a-z0-9+.-]*://)?)(?:[^@/?#\s]*@)?([^:/?#\s]+)", RegexOptions.IgnoreCase)

    ' Dot-separated labels of letters, digits and inner hyphens; the last one of two or more letters.
    Private Shared ReadOnly rxDomain As New Regex("^(?:[a-z0-9](?:[a-z0-9-]*[a-z0-9])?\.)+[a-z]{2,}$", RegexOptions.IgnoreCase)

    ' The host name in the text, or "" when there is none.
    Public Shared Function GetMatchedDomain(strText As String) As String
        Return rxHost.Match(strText.Trim()).Groups(1).Value
    End Function

    Public Shared Function IsDomain(strText As String) As Boolean
        Return rxDomain.IsMatch(strText)
    End Function

End Class
