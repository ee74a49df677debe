' Builds a dialog that collects a user's name, optional date of birth, email and amount,
' serializes them as XML, encrypts the XML with an embedded RSA public key and shows or mails the
' Base64 result. Vystup does all the encoding; the preview button and the OK button both call it,
' and the Validating handlers only flag empty fields. Every button handler first resets the shared
' BezpecnostniLimit from Settings.LockSec.
Imports System.Security.Cryptography
Imports System.Xml

Public Class dlgSendLicenceData
    ''' <summary>
    ''' Public key only, in the XML format that RSACryptoServiceProvider.FromXmlString accepts, so
    ''' this dialog can encrypt but never decrypt.
    ''' </summary>
    Public rsaPublicLicence As String = ("<RSAKeyValue><Modulus>o5tSkkZZG6Acqssduw5fbCFmbm4JI3OlHUgKEX+1D3BmJw1tBSQni1YedMPZKxLsUestH00/pg7Qoa13YIjJTAYY5qgpT4YzHQr8NJQlfAMt/SQseitdGpfpx/3P1ZOcjgQVrduso8UT7sxsJsTPKZFLk8/rjEOcV8ePjE9cLkc=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>")

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Reset Timeru
        BezpecnostniLimit = Settings.LockSec

        Try
            ' The encrypted text goes into the body of a mailto link, so the default mail client
            ' opens a prepared message. If Vystup failed it has already shown its own error and
            ' returned Nothing, which here becomes an empty body.
            ShellExecute(Handle, "open", "mailto:Password.NET@support.example?subject=SendLicence Password.NET&body=" & Vystup(), "", "", 0)
        Catch ex As Exception
            MessageBox.Show("Chyba aplikace." & System.Environment.NewLine & System.Environment.NewLine & _
                            "Kód chyby: OKBC01" & System.Environment.NewLine & _
                            "Popis chyby: " & ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The dialog stays open on failure, so the user can retry or cancel.
            Exit Sub
        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Reset Timeru
        BezpecnostniLimit = Settings.LockSec

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub rdb249_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb249.CheckedChanged
        txtDatumNarozeni.Enabled = False
    End Sub

    Private Sub rdb250_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb250.CheckedChanged
        txtDatumNarozeni.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the same encrypted text that OK would send, without opening mail.
    ''' </summary>
    Private Sub btnOdeslat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdeslat.Click
        'Reset Timeru
        BezpecnostniLimit = Settings.LockSec

        txtVystup.Text = Vystup()
    End Sub

    Private Function Vystup() As String
        'Objekt pro XML
        Dim ms As New System.IO.MemoryStream()
        Dim xmlDoc As New XmlTextWriter(ms, System.Text.Encoding.UTF8)
        xmlDoc.Formatting = Formatting.Indented


        'Generování XMLka
        xmlDoc.WriteStartDocument()
        xmlDoc.WriteStartElement("User")
        xmlDoc.WriteStartElement("Username") : xmlDoc.WriteString(txtPrijmeniJmeno.Text) : xmlDoc.WriteEndElement()
        ' Only the WriteString depends on rdb250; the WriteEndElement on the next line always
        ' runs, so DateOfBirth is written as an empty element when rdb250 is unchecked.
        xmlDoc.WriteStartElement("DateOfBirth") : If rdb250.Checked Then xmlDoc.WriteString(txtDatumNarozeni.Text)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("Email") : xmlDoc.WriteString(txtEmail.Text) : xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("Cash") : xmlDoc.WriteString(txtCastka.Text) : xmlDoc.WriteEndElement()
        xmlDoc.WriteEndElement()

        'Zbytek výstupu potřebNÝ
        xmlDoc.Flush()

        ' The ANSI encoding is used only to turn each block into a string for the end-of-stream
        ' test, never for output.
        Dim kodovani As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")
        Dim stream As New System.IO.BinaryReader(ms)
        Dim data() As Byte = stream.ReadBytes(CInt(stream.BaseStream.Length))

        'objekt pro šifrování
        Dim rsa As New RSACryptoServiceProvider
        'načtení veřejného klíče
        LoadRSAKey(rsa)

        'Nastaveni streamu
        stream.BaseStream.Position = 0L
        ' Reads are 32 bytes at a time, well under the PKCS#1 v1.5 limit for an RSA block.
        Dim bufferSize As Byte = 32
        Dim uncryptedblok As String = ""
        Dim rawblok(bufferSize - 1) As Byte
        Dim encryptedblok() As Byte
        Dim encryptedbase64str As String
        Dim encryptedvsstr As String = ""

        Try
            'cyklus načítání ze streamu
            Do
                ' For a 70-byte document the reads return 32, 32, 6 and then 0 bytes. The
                ' zero-byte block is still encrypted and appended before the Until test ends the
                ' loop, so the output is four pieces.
                rawblok = stream.ReadBytes(bufferSize)                          ' Načtení streamu
                uncryptedblok = kodovani.GetString(rawblok)                        ' Překlad 32bytů na string
                ' The False argument selects PKCS#1 v1.5 padding rather than OAEP. Each ciphertext
                ' is as long as the key modulus, so the Base64 pieces are equal in length and the
                ' receiver can split them.
                encryptedblok = rsa.Encrypt(rawblok, False)                     ' Zašifrování 32bytového bloku
                encryptedbase64str = Convert.ToBase64String(encryptedblok)         ' Převod šifrovaného bloku do Base64
                ' Keeps the window responsive while the blocks are processed.
                Application.DoEvents()                                          ' Provedení událostí
                encryptedvsstr &= encryptedbase64str                               ' Připojení k výstupu

            Loop Until (uncryptedblok = "")

            Return encryptedvsstr

        Catch ex As Exception
            ' After the message box the function returns Nothing.
            MessageBox.Show("Chyba aplikace." & System.Environment.NewLine & System.Environment.NewLine & _
                            "Kód chyby: BTOD01" & System.Environment.NewLine & _
                            "Popis chyby: " & ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Uzavření streamu
            ms.Close()
            stream.Close()
        End Try
    End Function

    Private Sub LoadRSAKey(ByVal rsa As RSACryptoServiceProvider)
        rsa.FromXmlString(rsaPublicLicence)
    End Sub

    ''' <summary>
    ''' These Validating handlers only show an ErrorProvider mark. They never set e.Cancel, so focus
    ''' can still leave the field and OK still sends.
    ''' </summary>
    Private Sub txtPrijmeniJmeno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrijmeniJmeno.Validating
        If Len(txtPrijmeniJmeno.Text) = 0 Then
            ErrorProvider.SetError(txtPrijmeniJmeno, "Položka musí být vyplněna.")
            Exit Sub
        End If

        ErrorProvider.SetError(txtPrijmeniJmeno, Nothing)
    End Sub

    Private Sub txtDatumNarozeni_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDatumNarozeni.Validating
        ' The date is required only when rdb250 is checked, which matches when the field is
        ' enabled.
        If Len(txtDatumNarozeni.Text) = 0 And rdb250.Checked Then
            ErrorProvider.SetError(txtDatumNarozeni, "Položka musí být vyplněna.")
            Exit Sub
        End If

        ErrorProvider.SetError(txtDatumNarozeni, Nothing)
    End Sub

    Private Sub txtEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        If Len(txtEmail.Text) = 0 Then
            ErrorProvider.SetError(txtEmail, "Položka musí být vyplněna.")
            Exit Sub
        End If

        ErrorProvider.SetError(txtEmail, Nothing)
    End Sub

    Private Sub txtCastka_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCastka.Validating
        If Len(txtCastka.Text) = 0 Then
            ErrorProvider.SetError(txtCastka, "Položka musí být vyplněna.")
            Exit Sub
        End If

        ErrorProvider.SetError(txtCastka, Nothing)
    End Sub
End Class
