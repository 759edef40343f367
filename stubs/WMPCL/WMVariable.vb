' Stand-in for WMPCL, the common library that can't be had here: a small working replacement
' written from this program's callers. Settings live under HKEY_CURRENT_USER\Software\<configKeyName>.
Imports System.Reflection

Public Module WMVariable

    ' {0} the title, {1}.{2}.{3} the version.
    Public Const c_cAppName As String = "{0} V{1}.{2}.{3}"

    ' The program's assembly; this library's where there is none, as in a test runner's domain.
    Private ReadOnly o_Program As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())

    Public appTitle As String = CType(Attribute.GetCustomAttribute(o_Program, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute).Title

    Public ReadOnly configKeyName As String = o_Program.GetName().Name

End Module
