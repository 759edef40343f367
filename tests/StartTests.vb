Imports System.IO

' The program's start, and frmMain's side panel behind the registration check.
Public Class StartTests

    ' frmMain with its Load (the start checks) not raised. It is never closed: its FormClosed ends
    ' the process.
    Private Class frmMainBehindCheck
        Inherits frmMain

        ''' <summary>
        ''' Empty and not calling the base, so Load's start checks never run and the side panel can
        ''' be tested without registration.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Runs the built program under mono as its own process; the registration check refuses and
    ''' writes "not registered" to standard error, and the program is expected to exit with code 0
    ''' within a minute.
    ''' </summary>
    <Fact>
    Public Sub StartEndsAtTheRegistrationCheck()
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "URLManager.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
            Assert.Contains("not registered", p.StandardError.ReadToEnd())
        End Using
    End Sub

    ''' <summary>
    ''' The fourth click returns to the first screen: each screen's form must be created only once,
    ''' only the clicked item checked, and its form the active child.
    ''' </summary>
    <Fact>
    Public Sub SidePanelOpensEachScreenOnce()
        Dim frm As New frmMainBehindCheck()
        frm.Show()
        For Each bi As DevComponents.DotNetBar.ButtonItem In {frm.biFavChecker, frm.biHostEditor, frm.biURLBlocker, frm.biFavChecker}
            bi.RaiseClick()
            Application.DoEvents()
            Assert.Equal(bi.Text, frm.liStatus.Text)
            Assert.True(bi.Checked)
            Assert.Equal(1, frm.ipURLManager.Items.OfType(Of DevComponents.DotNetBar.ButtonItem).Count(Function(b) b.Checked))
        Next
        Assert.Equal({GetType(frmFavChecker), GetType(frmHostEditor), GetType(FrmURLBlocker)}, frm.MdiChildren.Select(Function(f) f.GetType()))
        Assert.IsType(Of frmFavChecker)(frm.ActiveMdiChild)
    End Sub

End Class
