''' <summary>
''' Dialog whose OK and Cancel buttons both reset BezpecnostniLimit from Settings.LockSec, and which
''' returns OK only when cColHesla has entries.
''' </summary>
Public Class dlgPridatPrejmenovat
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec
        ' With no entries, the caller gets Abort after an error message, so it can tell this apart
        ' from Cancel.
        If cColHesla.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Nelze upravovat prázdný soubor.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgPridatPrejmenovat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Greys the Close item of the window's system menu, leaving the two buttons as the way
        ' out.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
    End Sub

End Class
