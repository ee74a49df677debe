' Password entry dialog: OK copies the text from PasswordCheckControl into Password and returns
' OK, Cancel returns Cancel, and both buttons reset BezpecnostniLimit to Settings.LockSec.
Imports System.Runtime.InteropServices.Marshal
Public Class dlgZadejHeslo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec
        Password = PasswordCheckControl.SelPassword
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgZadejHeslo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
        ' The field is cleared on each load, so a previous entry does not reappear when the dialog
        ' is shown again.
        PasswordCheckControl.SelPassword = ""
    End Sub

End Class
