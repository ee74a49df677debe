''' <summary>
''' Shows the registration details held in User and offers actions for launching the bundled help
''' executable and opening dlgSendLicenceData. Each button handler first sets BezpecnostniLimit to
''' Settings.LockSec. On load, four labels are filled from User fields when User.Registrovano is 1.
''' The OK and btnDarovani handlers launch the same executable with the same argument, and only OK
''' then closes the dialog with an OK result.
''' </summary>
Public Class dlgDarovani

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        BezpecnostniLimit = Settings.LockSec

        If IO.File.Exists(Application.StartupPath & "\Help\Password.NET Help.exe") = False Then
            MessageBox.Show("Soubor nenalezen." & vbCrLf & vbCrLf & Application.StartupPath & "\Help\Password.NET Help.exe", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' Chr(34) wraps the path in quotes so its spaces do not split it, and the argument
                ' 2 follows outside the quotes.
                Shell(Chr(34) & Application.StartupPath & "\Help\Password.NET Help.exe" & Chr(34) & " 2", AppWinStyle.NormalFocus)
            Catch ex As Exception

            End Try

        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        BezpecnostniLimit = Settings.LockSec

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgDarovani_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If User.Registrovano = 1 Then
            lblUsername.Text = "Registrováno na: " & User.Username & "."
            lblCastka.Text = "Věnovaná částka: " & User.Castka & "Kč"
            lblSerial.Text = User.SerialKey
            ' User.Datum is decoded by Date.FromBinary as a serialized DateTime before it is
            ' formatted into the label.
            lblCas.Text = "Datum licence: " & Date.FromBinary(User.Datum)
        Else
            lblUsername.Text = "Neregistrovaná kopie."
            lblCastka.Text = ""
            lblSerial.Text = ""
            lblCas.Text = ""
        End If

    End Sub

    Private Sub btnDarovani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDarovani.Click
        BezpecnostniLimit = Settings.LockSec

        If IO.File.Exists(Application.StartupPath & "\Help\Password.NET Help.exe") = False Then
            MessageBox.Show("Soubor nenalezen." & vbCrLf & vbCrLf & Application.StartupPath & "\Help\Password.NET Help.exe", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' Unlike OK, this handler leaves the dialog open after launching.
                Shell(Chr(34) & Application.StartupPath & "\Help\Password.NET Help.exe" & Chr(34) & " 2", AppWinStyle.NormalFocus)
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub btnSendLicenceData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendLicenceData.Click
        BezpecnostniLimit = Settings.LockSec

        Dim frmSendLicenceData As New dlgSendLicenceData

        frmSendLicenceData.ShowDialog()
        frmSendLicenceData.Close()
    End Sub
End Class
