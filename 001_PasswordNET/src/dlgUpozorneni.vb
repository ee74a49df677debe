''' <summary>
''' Notice dialog whose OK button stores the checkbox state in Settings.ShowNotice as 1 or 0 and
''' resets BezpecnostniLimit to Settings.LockSec. Loading greys out the window's Close command.
''' </summary>
Public Class dlgUpozorneni

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec
        If chbShowNotice.Checked Then
            Settings.ShowNotice = 1
        Else
            Settings.ShowNotice = 0
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgUpozorneni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zakaz aplikace klavesove zkratky Alt+F4.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
    End Sub
End Class
