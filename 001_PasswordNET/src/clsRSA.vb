Imports System.Security.Cryptography
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms
Imports System.Text

Public Class clsRSA

    Private Sub LoadRSAKey(ByVal rsa As RSACryptoServiceProvider)

        'Načtení privátního klíče do Xml
        Dim xmlKey As XmlDocument = New XmlDocument

        'Je-li nastaven privátní klíč RSA, pak jej nastavíme do providera
        pwdFile.Position = 0
        xmlKey.Load(pwdFile)
        rsa.FromXmlString(xmlKey.InnerXml)

    End Sub

    Public Function EncryptRSA(ByRef crStream As System.IO.MemoryStream, ByRef crfile As String, ByVal Password As String, ByRef prbPrubeh As ToolStripProgressBar) As Boolean

        'Načtení provaidera pro RSA algoritmus
        Dim rsa As RSACryptoServiceProvider = New RSACryptoServiceProvider
        Dim myEncoder As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")
        Dim pole() As Byte                                             'Pole pro načítání byte po byte
        Dim RSAEncrypt() As Byte                                       'Pole, které obsahuje RSA šifru
        Dim DESEncrypt() As Byte                                       'Pole, které obsahuje DES šifru
        Dim SaveFile() As Byte                                         'Pole pro uložení obou šifer
        Dim delka As Integer                                           'Proměnná obsahující délku použitého klíče RSA
        Dim strPasswords As String = ""                                'Proměnná odsahující šifrovaný XML soubor s hesly
        prbPrubeh.Value = 25

        If Klic = 1 Then
            delka = 32*8
        ElseIf Klic = 2 Then
            delka = 64*8
        ElseIf Klic = 3 Then
            delka = 128*8
        End If

        'Připravíme providera pro RSA algoritmus
        Try
            LoadRSAKey(rsa)
        Catch ex As Exception
            prbPrubeh.Value = 0
            Return False
        End Try

        'Vstupní soubory
        crStream.Position = 0
        Dim binarni As New BinaryReader(crStream)

        'Inicializace vstupních dat
        Dim Pomoc As String = ""
        ReDim pole(delka \ 8 - 1)

        'Provede se první postup
        'Načítáme stream byte po byte a šifrujeme
        'Od tohoto místa je proveden první Postup
        Dim zasifrovany As String = ""
        Try
            Do
                pole = binarni.ReadBytes(delka \ 8)
                Pomoc = myEncoder.GetString(pole)
                RSAEncrypt = rsa.Encrypt(pole, False)
                zasifrovany = System.Convert.ToBase64String(RSAEncrypt)
                Application.DoEvents()
                strPasswords &= zasifrovany
            Loop While Pomoc <> ""
        Catch ex As Exception
            prbPrubeh.Value = 0
            Return False
        Finally
            binarni.Close()
        End Try

        'Šifra nesmí být kratší než klíč, jinak čtení nenajde jeho konec: doplní se zašifrované prázdné bloky
        Do While strPasswords.Length < pwdFile.Length
            strPasswords &= System.Convert.ToBase64String(rsa.Encrypt(New Byte() {}, False))
        Loop

        'Od tohoto místa je proveden druhý Postup
        'Do pole načteme soubor vůči kterému chceme hesla "přivázat"
        'Do tohoto pole vepíšeme kontrolní součást

        prbPrubeh.Value = 50
        ReDim SaveFile(pwdFile.Length - 1)
        Dim saveZasifrovany() As Byte = myEncoder.GetBytes(strPasswords)
        pwdFile.Position = 0
        pwdFile.Read(SaveFile, 0, pwdFile.Length)

        'Uložíme kontrolu do pole které později šifrujeme
        Dim int1 As Integer = 0
        Dim int2 As Integer = 0
        Dim int3 As Integer = 0

        ReDim DESEncrypt(SaveFile.Length + saveZasifrovany.Length)

        Do While int1 < DESEncrypt.Length - 1
            If int2 < SaveFile.Length Then
                DESEncrypt(int1) = SaveFile(int2)
                int2 = int2 + 1
                int1 = int1 + 1
            End If

            If int3 < saveZasifrovany.Length Then
                DESEncrypt(int1) = saveZasifrovany(int3)
                int3 = int3 + 1
                int1 = int1 + 1
            End If
        Loop


        'Do tohoto místa je proveden třetí Postup
        'Byte pole DESEncrypt šifrujeme DES algoritmem a uložíme do souboru
        Try
            objCryptDES.Key = Password
        Catch ex As Exception
            prbPrubeh.Value = 0
            Return False
        End Try
        prbPrubeh.Value = 75

        Try
            objCryptDES.FileEncrypt(DESEncrypt, crfile)
        Catch ex As Exception
            prbPrubeh.Value = 0
            Return False
        End Try

        'Zde je metoda dokončena a vrací pravdu
        prbPrubeh.Value = 100
        prbPrubeh.Value = 0
        Return True

    End Function

    Public Sub DecryptRSA(ByVal strData As String, ByRef stwFilePassword As MemoryStream)

        'Načtení provaidera pro RSA algoritmus
        Dim rsa As RSACryptoServiceProvider = New RSACryptoServiceProvider
        LoadRSAKey(rsa) 'Připravíme providera pro RSA algoritmus

        Dim RSADecrypt() As Byte                                       'Pole, které obsahuje nově uvolněnou RSA šifru
        Dim RSADecryptOut() As Byte                                    'Pole, které obsahuje uvolněnou šifru
        Dim strFileCr As String = ""
        Dim delka As Short

        If Klic = 1 Then
            delka = 32*8
        ElseIf Klic = 2 Then
            delka = 64*8
        ElseIf Klic = 3 Then
            delka = 128*8
        End If

        'MemoryStream do kterého se ukládá rozšifrované heslo
        stwFilePassword = New MemoryStream

        'Do tohoto místa je proveden druhý Postup
        'Data načítáme ze string (strPasswords) do kterého jsme uložili originální data
        'Tento string projdeme a čteme data, pomocí tokenu

        'data z načte v proměnné strData
        Dim probyte As Integer = 0
        Dim data As String = ""
        Dim a As Integer = -1
        Dim sName As String = ""

        'načtení dat
        If Len(strData) = 0 Then
            Exit Sub
        Else
            data = strData
        End If

        Do While a < data.Length - 2
            a = a + 1
            Dim b As Char = data(a)
            If b.ToString = "=" Then
                Dim position As Integer = a + 1
                If Klic = 1 Then
                    sName = New String(data.ToCharArray(probyte, position - probyte))
                    probyte = a + 1
                ElseIf Klic = 2 Then
                    sName = New String(data.ToCharArray(probyte, position - probyte + 1))
                    probyte = a + 2
                    a = a + 1
                ElseIf Klic = 3 Then
                    sName = New String(data.ToCharArray(probyte, position - probyte))
                    probyte = a + 1
                End If

                'Přiřazení bytového pole RSA, převeď z Base64 na bytové a Dešifrování
                RSADecrypt = Convert.FromBase64String(sName)
                RSADecryptOut = rsa.Decrypt(RSADecrypt, False)

                strFileCr = System.Text.Encoding.Unicode.GetString(RSADecryptOut)
                If Len(strFileCr) <> 0 Then stwFilePassword.Write(RSADecryptOut, 0, RSADecryptOut.Length)
                Application.DoEvents()
            End If
        Loop

    End Sub

    Public Function PripravaDecryptRSA(ByVal strFileName As String, ByVal Password As String, ByRef stwFilePassword As MemoryStream, ByRef prbPrubeh As ToolStripProgressBar) As Boolean

        'Do tohoto místa je proveden první Postup
        'Dešifrujeme data uvnitř souboru

        Dim strData As String = ""                 'String pro uložení načtení souboru
        Dim trida As Short = 0                     'Třída je pro určení hranice kontrolního součtu
        Dim file As String = ""                    'Soubor pro data pro převod do stream => pošlí se do Décryptage
        Dim cryptage As String = ""                'Soubor pro data kde je načteno heslo => pošlí se do Décryptage
        Dim x As Integer = 0                       'Integr pro načítání byte po byte
        Dim uzitecna As Boolean = False            'Používám pro určení části kontrolního součtu s daty hesla
        Dim l As Integer = 0


        'Před začáteční procesy
        'nastavení progresbar na 0 a deklarace proměnné
        prbPrubeh.Value = 25

        Try
            'Dešifrujeme data, načtení celého souboru do proměnné strData
            objCryptDES.Key = Password
            objCryptDES.FileDecrypt(strData, strFileName)
            'Nastavení progresbar
            prbPrubeh.Value = 50

            'Od tohoto místa je proveden první Postup
            Do Until x >= strData.Length()
                'Načtení souboru C + R + data, sesnání pouze řádky hesla

                'Detekce části kontrolního součtu, jsou to třídy =14 kontroluje a načítá součást C+R
                If strData(x).ToString() = "<" Or strData(x).ToString() = "/" Or strData(x).ToString() = "R" Or strData(x).ToString() = "S" Or
                   strData(x).ToString() = "A" Or strData(x).ToString() = "K" Or strData(x).ToString() = "e" Or strData(x).ToString() = "y" Or
                   strData(x).ToString() = "V" Or strData(x).ToString() = "a" Or strData(x).ToString() = "l" Or strData(x).ToString() = "u" Or
                   strData(x).ToString() = "e" Or strData(x).ToString() = ">" Then

                    'Detekce části kontrolního součtu, je snaha zkontrolovat li se jedná o znaky na pozici XX (jako je C00000) pokud vyhova,
                    ' jsou to třídy =14 kontroluje a načítá součást C+R

                    'Nastavení proměnné pokud je pokud nema hodnotu
                    If trida = 0 Then l = x - 2
                    If l = (x - 2) Then
                        trida = trida + 1
                        l = x
                    Else
                        'Pro případ, že nevyhoví o pozici, vrátí se proměnná na základní hodnotu
                        trida = 0
                    End If
                End If

                'Nastavení pro načítání souborů, v případě že potřebuju načíst jen data není důležíté
                If uzitecna Then
                    Dim S4 As String = New String(strData.ToCharArray(x, strData.Length - x))
                    cryptage = cryptage & S4
                    Exit Do
                Else
                    file = file & Convert.ToString(strData(x))
                    cryptage = cryptage & Convert.ToString(strData(x + 1))
                End If

                'Po překročení x o dvojku, z důvodu nesoutaže s šifrováním
                x = x + 2

                'Aktivuje čtení dat, v případě nalezení pozadovaného prvku
                If trida = 14 Then uzitecna = True
                Application.DoEvents()
            Loop

            'Nastavení na 75%, je provedena kompletní práce s daty
            prbPrubeh.Value = 75

            'Od tohoto místa je proveden druhý Postup
            'Převedení načteného souboru na string a fyzické připojení k proměnné
            ' (dekódování na jiné unicode muže zabránit manipulaci s daty)

            Dim myEncoder As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")
            Dim bytepomfile As Byte() = myEncoder.GetBytes(file)
            pwdFile = New MemoryStream(bytepomfile, True)

            'Preobjecteni na pole byte
            Call DecryptRSA(cryptage, stwFilePassword)

            'Nastavení na 0%, je provedena kompletní práce s daty
            prbPrubeh.Value = 0
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            prbPrubeh.Value = 0
            Return False
        End Try

    End Function


End Class
