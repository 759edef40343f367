' Stand-in for WMPCL's start checks (see WMVariable.vb).
Imports System.Threading
Imports System.Windows.Forms

Public Class DetectWindowsVersion

    ' Windows NT 6.1 (7) or later; Unix too, where Mono stands in for Windows.
    Public Shared Function WindowsVersionOK() As Boolean
        Dim os As OperatingSystem = Environment.OSVersion
        Return os.Platform = PlatformID.Unix OrElse (os.Platform = PlatformID.Win32NT AndAlso os.Version >= New Version(6, 1))
    End Function

End Class

Public Module InstanceRunning

    Private o_Mutex As Mutex

    ' True when another copy of the program holds the program's named mutex.
    Public Function InstanceRunning() As Boolean
        Dim bCreatedNew As Boolean
        o_Mutex = New Mutex(True, configKeyName, bCreatedNew)
        Return Not bCreatedNew
    End Function

End Module

Public Class RegistrationSubscription

    ' The licence check. No registration can be made or checked here, so it always refuses.
    Public Shared Function LocalRegistrationOK(owner As Form) As Boolean
        Console.Error.WriteLine("This copy of {0} is not registered.", configKeyName)
        Return False
    End Function

End Class

Public Class StartupPassword

    ' True when no startup password is set under the program's key; else asks for it.
    Public Shared Function IsDetectPasswordOK() As Boolean
        Dim strPassword As String = FormSetting.Key(configKeyName).GetValue("StartupPassword", "")
        Return strPassword = "" OrElse InputBox("Password") = strPassword
    End Function

End Class
