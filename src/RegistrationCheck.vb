Imports System.Net
Imports System.Windows.Forms

Public Class RegistrationCheck
    Inherits Form

    ' Asks the registration server about this system and user, and shows its answer.
    Public Sub New(sysDep As String, usCode As String, mdvInit As String, lg As String)
        Dim answer As String
        Using client As New WebClient()
            client.Encoding = System.Text.Encoding.UTF8
            ' Blocks on a synchronous GET before any control exists, so a failed request throws
            ' out of the constructor. Each value is escaped, so "a&b" is sent as "a%26b" and
            ' cannot add a query field.
            answer = client.DownloadString(My.Settings.RegistrationServer & "?sysdep=" & Uri.EscapeDataString(sysDep) &
                "&uscode=" & Uri.EscapeDataString(usCode) & "&mdvinit=" & Uri.EscapeDataString(mdvInit) &
                "&lg=" & Uri.EscapeDataString(lg))
        End Using

        Text = "Registration"
        Dim lblAnswer As New Label With {.Text = answer, .Dock = DockStyle.Fill}
        ' With DialogResult set, clicking OK closes a modally shown form, and AcceptButton lets
        ' Enter do the same.
        Dim btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.Add(lblAnswer)
        Controls.Add(btnOk)
        AcceptButton = btnOk
    End Sub
End Class
