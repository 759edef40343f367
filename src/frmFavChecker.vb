''' <summary>
''' A WinForms Form that adds only one shared field, holding a frmMain.
''' </summary>
Public Class frmFavChecker
    Inherits Form

    Public Shared o_frmMain As frmMain

End Class
