''' <summary>
''' A WinForms Form that adds no members of its own.
''' </summary>
Public Class frmHostEditor
    Inherits Form

End Class
