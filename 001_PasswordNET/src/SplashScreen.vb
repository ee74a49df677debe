Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Public Class SplashScreen

  ''' <summary>
  ''' RSA key in XML form that LoadRSAKey imports into the provider; Certifikate relies on it to
  ''' decrypt each licence block.
  ''' </summary>
  Private rsaPrivateLicence As String = "<RSAKeyValue>RSA_PRIVATE_KEY_PLACEHOLDER</RSAKeyValue>"


  ''' <summary>
  ''' Fills the splash labels from the assembly information, then runs the licence check, so
  ''' User.Username is set before the registration label is built.
  ''' </summary>
  Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Set up the dialog text at runtime according to the application's assembly information.  

    If My.Application.Info.Title <> "" Then
      ApplicationTitle.Text = My.Application.Info.Title
    Else
      ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
    End If

    ' Format the version information using the text set into the Version control at design time as the
    ' formatting string.  This allows for effective localization if desired.

    Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)

    Copyright.Text = My.Application.Info.Copyright

    ' True means the licence file was read and parsed; the serial comparison inside Certifikate
    ' only sets User.Registrovano and frmOknoText, not this result.
    If Certifikate() Then
      lblUsername.Text = "Registrováno na: " + User.Username + "."
    Else
      lblUsername.Text = "Neregistrovaná kopie."
    End If

  End Sub

  Private Sub LoadRSAKey(ByVal rsa As RSACryptoServiceProvider)
    rsa.FromXmlString(rsaPrivateLicence)
  End Sub

  ''' <summary>
  ''' Reads Licence.plic, RSA-decrypts it block by block into a memory stream, and parses that XML
  ''' into the User fields. Any exception in that part (missing file, bad Base64, failed decryption,
  ''' unexpected XML) marks the copy unregistered and returns False.
  ''' </summary>
  Private Function Certifikate() As Boolean
    Try

      Dim licencesting As String = ""
      Dim fromOffset As Integer
      Dim isTmp As Integer

      Dim textEncoding As Encoding = Encoding.GetEncoding("windows-1250")

      Dim sr As New StreamReader(Application.StartupPath & "\Licence.plic", textEncoding)

      licencesting = sr.ReadToEnd()

      sr.Close()

      '
      ' Spojení celého licenčního kódu
      '

      Dim rsa As RSACryptoServiceProvider = New RSACryptoServiceProvider()

      LoadRSAKey(rsa)

      Dim cipher As String = ""
      Dim fileLenght As Byte = 32
      Dim decrypted As String = ""

      Dim retu As Integer

      Dim mStream As MemoryStream = New MemoryStream()

      Dim decipher As Byte()
      Dim encipher As Byte()
      Dim s As String

      If Len(licencesting) <> 0 Then
        cipher = licencesting
      End If

      isTmp = 0
      retu = -1

      ' The text is a run of Base64 blocks, each ending at the next '='. Only indexes 0 to
      ' Length-2 are checked, so the last character never closes a block: "ab=cd=x" yields "ab="
      ' and "cd=".
      While retu < cipher.Length - 2
        retu = retu + 1

        If cipher(retu).ToString = "=" Then
          fromOffset = retu + 1
          ' The length fromOffset - isTmp keeps the '=' in the block; isTmp then moves just past
          ' it for the next block.
          decrypted = New String(cipher.ToCharArray(isTmp, fromOffset - isTmp))
          isTmp = retu + 1
          encipher = Convert.FromBase64String(decrypted)
          ' False selects PKCS#1 v1.5 padding, and a block that fails to decrypt throws into the
          ' Catch below.
          decipher = rsa.Decrypt(encipher, False)
          ' The decoded string only filters out empty plaintext; the raw decrypted bytes are what
          ' get appended.
          s = System.Text.Encoding.Unicode.GetString(decipher)
          If Len(s) <> 0 Then
            mStream.Write(decipher, 0, decipher.Length)
          End If

          ' Keeps the splash window responsive between RSA operations.
          Application.DoEvents()
        End If

      End While

      ' Rewinds so the XML reader starts at the first decrypted byte.
      mStream.Position = 0

      Dim xmlIn As XmlTextReader = New XmlTextReader(mStream)
      xmlIn.XmlResolver = Nothing
      ' ReadStartElement needs exactly this order: Licence, Username, Serial, Cash, Day, Time. Any
      ' other order throws.
      xmlIn.ReadStartElement("Licence")
      xmlIn.ReadStartElement("Username")
      User.Username = xmlIn.ReadString()
      xmlIn.ReadEndElement()

      xmlIn.ReadStartElement("Serial")
      User.SerialKey = xmlIn.ReadString()
      xmlIn.ReadEndElement()

      xmlIn.ReadStartElement("Cash")
      User.Castka = xmlIn.ReadString()
      xmlIn.ReadEndElement()

      xmlIn.ReadStartElement("Day")
      User.Datum = xmlIn.ReadString()
      xmlIn.ReadEndElement()

      xmlIn.ReadStartElement("Time")
      User.Cas = xmlIn.ReadString()
      xmlIn.ReadEndElement()

      xmlIn.Close()
      mStream.Close()

    Catch ex As Exception

      User.Registrovano = 0
      frmOknoText = "Password.NET - Neregistrovaná kopie"

      Return False

    End Try

    ' The serial must equal KeyGen with the fixed factors 111, 222, 333, 444. A mismatch shows
    ' error SCCE01, but the function still returns True.
    If KeyGen(User.Username, 111, 222, 333, 444) <> User.SerialKey Then
      MessageBox.Show("Chyba v licenci k programu." & vbCrLf & vbCrLf & _
                "Kód chyby: SCCE01" & vbCrLf & _
                "Popis chyby: Špatné sériové číslo.", "Password.NET", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

      User.Registrovano = 0
      frmOknoText = "Password.NET - Neregistrovaná kopie"
    Else
      User.Registrovano = 1
      frmOknoText = "Password.NET - Registrováno na: " + User.Username
    End If

    Return True
  End Function

  ''' <summary>
  ''' Asc reads only the first character of each substring. "Ab" gives head 65, tail 65, left half
  ''' 65, right half 98, so Key1 is Hex(4225 + 163*111*100) = "1BAC15"; Left/Right trim only results
  ''' longer than 7 digits. An empty username makes Asc throw.
  ''' </summary>
  Private Function KeyGen(ByVal Username As String, ByVal factor1 As Integer, ByVal factor2 As Integer, ByVal factor3 As Integer, ByVal factor4 As Integer) As String
    Dim KeyLen, Key1, Key2, Key3, Key4, headCode, tailCode, leftHalfCode, rightHalfCode

    KeyLen = Len(Username)

    headCode = Asc(Strings.Left(Username, 4))
    tailCode = Asc(Strings.Right(Username, 4))
    leftHalfCode = Asc(Strings.Left(Username, KeyLen / 2))
    rightHalfCode = Asc(Strings.Right(Username, KeyLen / 2))

    Key1 = Strings.Left(Hex((headCode * tailCode) + ((leftHalfCode + rightHalfCode) * factor1 * 100)), 7)
    Key2 = Strings.Right(Hex((tailCode * rightHalfCode) + ((headCode + tailCode) * factor2 * 100)), 7)
    Key3 = Strings.Left(Hex((headCode * leftHalfCode) + ((tailCode + rightHalfCode) * factor3 * 100)), 7)
    Key4 = Strings.Right(Hex((tailCode * rightHalfCode) + ((leftHalfCode + headCode) * factor4 * 100)), 7)

    Return Key1 + "-" + Key2 + "-" + Key3 + "-" + Key4
  End Function

End Class
