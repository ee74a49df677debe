' Guards and performs the preparation for saving the password collection. If cColHesla is empty,
' both loading and either button show an error and close the dialog with Abort. Otherwise OK
' requires a non-empty SelPassword from PasswordControl. It then generates a fresh RSA key pair,
' sized by the chosen radio button, into pwdFile before storing the password and returning OK.
' Both buttons first reset BezpecnostniLimit to Settings.LockSec.
Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography

Public Class dlgUkladani
    Public Sub New()
        Me.PasswordControl = New Global.Password.NET.PasswordControl
        InitializeComponent()
    End Sub

    Private Sub dlgUkladani_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zakaz aplikace klavesove zkratky Alt+F4.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
        ' Clears any previous entry so the user always types the password anew; an empty
        ' collection aborts before any input is possible.
        If cColHesla.Count > 0 Then
            PasswordControl.SelPassword = ""
        Else
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 Then
            ' An empty SelPassword means the control rejected the entry, so the dialog stays open
            ' with a warning.
            If Len(PasswordControl.SelPassword) <> 0 Then
                ' The key is written before Password is set, so a failure in key generation leaves
                ' Password unchanged.
                CreateRSAKey(pwdFile)
                Password = PasswordControl.SelPassword
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' SelSecurity other than 3 is reported as too weak; at 3 the only remaining reason
                ' shown is that the two entries differ.
                If PasswordControl.SelSecurity <> 3 Then
                    MessageBox.Show("Nízká bezpečnost hesla." + vbCrLf + vbCrLf + "Zadejte bezpečnější heslo.", "Password.NET", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Hesla se neshodují." + vbCrLf + vbCrLf + "Zadejte shodná hesla.", "Password.NET", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Else
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            MessageBox.Show("Nelze uložit prázdný soubor.", "Password.NET", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' ByRef lets the new MemoryStream replace the caller's pwdFile. Klic records the choice as 1,
    ''' 2 or 3 for 1024, 2048 or 4096 bits.
    ''' </summary>
    Private Sub CreateRSAKey(ByRef pwdFile As MemoryStream)
        ' Progress on frmHesla brackets key generation, which takes longer as the key size grows.
        frmHesla.prbPrubeh.Value = 50
        frmHesla.lblStav.Text = "Tvoření šifry"
        Dim RSAKeyInfo As String
        Dim keySize As Integer
        If rdbZakladni.Checked = True Then
            keySize = 1024
            Klic = 1
        ElseIf rdbVyssi.Checked = True Then
            keySize = 2048
            Klic = 2
        ElseIf rdbNejvyssi.Checked = True Then
            keySize = 4096
            Klic = 3
        End If
        Dim rsaObj As New RSACryptoServiceProvider(keySize)
        frmHesla.prbPrubeh.Value = 100
        frmHesla.lblStav.Text = ""
        ' Passing True includes the private parameters, so the saved XML holds the full key pair.
        RSAKeyInfo = rsaObj.ToXmlString(True)

        Dim loadKey As New XmlDocument()
        loadKey.LoadXml(RSAKeyInfo)
        pwdFile = New System.IO.MemoryStream
        loadKey.Save(pwdFile)
    End Sub
End Class
