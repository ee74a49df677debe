' Dialog for changing Password: OK accepts the new value only when cColHesla is non-empty and the
' old password typed in PasswordCheckControl equals the current Password. Whenever cColHesla is
' empty, the load handler and both buttons show an error and close with Abort, so the caller can
' tell this apart from a plain Cancel. Each button first resets BezpecnostniLimit to
' Settings.LockSec.
Imports System.Runtime.InteropServices.Marshal
Public Class dlgZmenitHeslo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 Then
            If PasswordCheckControl.SelPassword = Password Then
                ' Len is used as a Boolean, so any non-zero length counts as True; an empty
                ' SelPassword means PasswordControl gave no usable new password.
                If Len(PasswordControl.SelPassword) Then
                    Password = PasswordControl.SelPassword
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    ' SelSecurity picks the message: any value other than 3 reports a weak
                    ' password, and 3 reports that the two new entries differ.
                    If PasswordControl.SelSecurity <> 3 Then
                        MessageBox.Show("Nízká bezpečnost nového hesla." + vbNewLine + vbNewLine + "Zadejte bezpečnější heslo.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("Nová hesla se neshodují." + vbNewLine + vbNewLine + "Zadejte shodná hesla.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                ' On a wrong old password the dialog stays open for another try.
                MessageBox.Show("Špatně zadané staré heslo." + vbNewLine + vbNewLine + "Zadejte staré heslo znovu.", "Špatné heslo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    Private Sub dlgZmenitHeslo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Grays the system menu's Close item, so the dialog is left through its buttons.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)

        If cColHesla.Count = 0 Then
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

End Class
