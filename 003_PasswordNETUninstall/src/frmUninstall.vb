' Removes Password.NET's per-user autostart entry and its .crpf file association when OK is
' clicked, logs each step's result to the list, then shows a finished dialog.
Imports Microsoft.Win32

Public Class frmUninstall

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim clKey As RegistryKey = Nothing
        Try
            clKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing True makes a missing value throw, and a missing Run key leaves clKey
            ' Nothing, so both cases end in the failure message.
            clKey.DeleteValue("Password.NET", True)

            lstPrubeh.Items.Add("Vymazání položky Password.NET v CURRNETUSER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Catch ex As Exception
            lstPrubeh.Items.Add("! Nelze vymazat položku Password.NET v CURRNETUSER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Finally
            If clKey IsNot Nothing Then clKey.Close()
        End Try

        ' Kept in its own Try, so the association is still removed when the Run step fails.
        Try
            Registry.ClassesRoot.DeleteSubKeyTree(".crpf")
            lstPrubeh.Items.Add("Odstraněna asociace s .crpf soubory")
        Catch ex As Exception
            lstPrubeh.Items.Add("! Nelze vymazat asociaci s .crpf soubory")
        End Try

        picQuestion.Visible = False
        lblQuestion.Text = "Dokončeno"
        lblQuestion.Left = 12
        ' Hiding OK stops a second run, and Cancel becomes the exit.
        OK_Button.Visible = False
        Cancel_Button.Text = "Konec"
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        End
    End Sub
End Class
