Imports System.Windows.Forms
Imports Miridor.Registration.Com
Imports Xunit

' Needs the registration server stand-in running (stubs/RegistrationServer) and a display.
Public Class RegCheckTests
    <Fact>
    Public Sub CreateObjectGivesRegCheck()
        Dim check = CreateObject("Miridor.RegCheck")
        Assert.IsType(Of RegCheck)(check)
        check.Test()
    End Sub

    <Fact>
    Public Sub LaunchCheckShowsTheServersAnswer()
        Dim check As New RegCheck()
        Dim shown As String = Nothing
        ' Reads what the open dialog shows, then closes it.
        Dim timer As New Timer With {.Interval = 500}
        ' Fires on the UI thread while LaunchCheck's dialog is open and stops itself so it runs
        ' once; it takes the first open form to be that dialog.
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Dim dialog = Application.OpenForms(0)
                                   ' Joins every control's text, so both the label's answer and
                                   ' "OK" land in shown.
                                   shown = String.Join(" ", dialog.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                   dialog.Close()
                               End Sub
        timer.Start()

        ' The checks below need shown to be set when LaunchCheck returns.
        Assert.True(check.LaunchCheck("SYS-1", "USER-1", "fr"))
        Assert.Contains("Registration refused: system SYS-1, user USER-1", shown)
        Assert.Equal({"SYS-1", "USER-1", "fr"}, {check.sysDep, check.usCode, check.Lg})
        ' Parse throws unless mdvInit holds a GUID.
        Guid.Parse(check.mdvInit)
    End Sub
End Class
