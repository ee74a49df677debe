Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Windows.Forms


''' <summary>
''' Encrypts a byte array into a file and decrypts such a file back into text with TripleDES, using
''' TheKey and the Vector array. Key must be set before either file method is called, because TheKey
''' is filled only by the Key setter.
''' </summary>
Public Class clsDES
    Inherits System.ApplicationException

    Private mKey As String
    Private Vector() As Byte = {&H52, &H7, &HCC, &H9D, &H1F, &H7D, &H5C, &H98, &H64, &HFF, &H8C, &HE3, &HD5, &HEC, &HAD, &H38, &HC6, &H9F, &H7F, &HE3, &HF, &HF2, &H9, &H4A}
    Private TheKey(23) As Byte
    Private objDES As New System.Security.Cryptography.TripleDESCryptoServiceProvider

    ''' <summary>
    ''' The setter copies the text into a 20-byte ASCII buffer that stays zero past the end of the
    ''' text, hashes the buffer with SHA1, and stretches the 20-byte hash to 24 bytes by repeating
    ''' hash bytes 12 to 15 at the end.
    ''' </summary>
    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal Value As String)
            Dim s As Integer
            Dim Keys(19) As Byte
            Dim oASCII As New System.Text.ASCIIEncoding
            Dim hash() As Byte
            Dim hProvider As System.Security.Cryptography.SHA1CryptoServiceProvider

            s = 0
            Try
                mKey = Value
                ' A key longer than 20 characters does not fit Keys, so GetBytes throws and the
                ' setter raises "Key Conversion Error."; a shorter key leaves the remaining bytes
                ' zero, so the hash always covers all 20 bytes.
                oASCII.GetBytes(Value, s, Value.Length, Keys, s)
            Catch ex As Exception
                Throw New ApplicationException("Key Conversion Error.")
            End Try

            Try
                hProvider = New System.Security.Cryptography.SHA1CryptoServiceProvider
                hash = hProvider.ComputeHash(Keys)

                For s = 0 To 19
                    TheKey(s) = hash(s)
                Next

                ' Worked case: s = 20 copies hash(12), and s = 23 copies hash(15).
                For s = 20 To 23
                    TheKey(s) = hash(s - 8)
                Next
            Catch ex As Exception
                Throw New ApplicationException("Hashing Key Error.")
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Writes a six-byte header and then the encrypted contents of b to outFileName, truncating any
    ''' existing file. Every failure reaches the caller as an ApplicationException with the message
    ''' "Chyba v ukládání souboru.".
    ''' </summary>
    Public Sub FileEncrypt(ByVal b() As Byte, ByVal outFileName As String)

        Dim buf(4096) As Byte
        Dim cnt, read As Integer
        read = 0

        'pozice načítání
        Dim header() As Byte            'záhlaví
        Dim inbytes As Int64            'Využit jako pomocný čítač
        Dim myblk As Int16
        Dim outstm As System.IO.FileStream
        Dim stmencoder As System.Security.Cryptography.CryptoStream


        'Pokusím se soubor otevřít
        Try
            outstm = New FileStream(outFileName, FileMode.OpenOrCreate, FileAccess.Write)
            outstm.SetLength(0)

            'Vytvoří záhlaví použité verze kryptografie
            header = New Byte(5) {99, 114, 112, 102, 49, 0}
            ' The sixth header byte is set from Klic, and FileDecrypt reads that same byte back to
            ' set Klic; any other Klic value leaves the byte at its initial value.
            If Klic = 1 Then
                header(5) = 49
            ElseIf Klic = 2 Then
                header(5) = 50
            ElseIf Klic = 3 Then
                header(5) = 51
            End If

            'Obsah byte pole uloží na začátek souboru
            outstm.Write(header, 0, 6)

            Try
                inbytes = b.Length()

                'Pokusí se data zakódovat a uložit
                stmencoder = New CryptoStream(outstm, objDES.CreateEncryptor(TheKey, Vector), CryptoStreamMode.Write)
                myblk = &H1000
                ' Feeds the data in chunks of at most 4096 bytes; for example, 10000 bytes go as
                ' 4096, 4096 and 1808. DoEvents lets the form process pending messages between
                ' chunks.
                Do While read < inbytes
                    If (read + &H1000) > b.Length Then
                        myblk = b.Length - read
                    Else
                        myblk = &H1000
                    End If
                    ' ReDim allocates myblk + 1 bytes, but only the first myblk bytes are copied
                    ' and written.
                    ReDim buf(myblk)
                    Array.Copy(b, read, buf, 0, myblk)
                    cnt = myblk
                    stmencoder.Write(buf, 0, cnt)
                    read = read + myblk
                    Application.DoEvents()
                Loop

                ' Closing the CryptoStream writes the final padded block and also closes outstm;
                ' without this call the file would end before its last block.
                stmencoder.Close()
            Catch e As Exception
                outstm.Close()
                Throw New ApplicationException(e.Message)

            Finally
                outstm.Close()
            End Try

        Catch ex As Exception
            Throw New ApplicationException("Chyba v ukládání souboru.")

        End Try
    End Sub

    ''' <summary>
    ''' Checks the six-byte header of inFileName, sets Klic from its last byte, decrypts the rest,
    ''' and appends the text, read as ASCII, to str followed by "=". Because str is ByRef and is
    ''' appended to, any text it already holds stays in front.
    ''' </summary>
    Public Sub FileDecrypt(ByRef str As String, ByVal inFileName As String)

        Dim decrout() As Byte
        Dim inbuf() As Byte
        Dim cnt As Integer
        Dim read As Long
        Dim myblk As Int16
        Dim header() As Byte
        ' Counting starts at 6 because the header bytes are consumed before the loop and are not
        ' part of the ciphertext.
        read = 6
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")
        Dim filename As String = ""

        'Pokusím se soubor otevřít
        Try
            Dim instm As New FileStream(inFileName, FileMode.Open, FileAccess.Read)
            Dim decrstm As New MemoryStream

            Try
                decrstm.SetLength(0)
                header = New Byte(6) {}
                instm.Read(header, 0, 6)

                'Zjistí typ souboru a při nesplňení podmínek vyhodí chybu
                filename = System.Text.Encoding.ASCII.GetString(header, 0, 6)
                Dim decryptor As CryptoStream
                If Left(filename, 4) = "crpf" Then
                    'Zjiští jestli se jedná o soubor podpisovaný SHA1 kódem a
                    'v případě, že ano, kontroluje je jestli se jedná o soubor
                    'na kterého je použitý tento podpis

                    'Kontrola používané verze
                    If filename(4) = "1" Then
                        decryptor = New CryptoStream(decrstm, objDES.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)
                    Else
                        Throw New ApplicationException("Neznámá verze souboru (" & filename(4) & ").")
                    End If

                    'Kontrola míry bezpečnosti
                    If filename(5) = "1" Then
                        Klic = 1
                    ElseIf filename(5) = "2" Then
                        Klic = 2
                    ElseIf filename(5) = "3" Then
                        Klic = 3
                    Else
                        ' A security byte other than 1, 2 or 3 throws without a message, so the
                        ' caller sees the generic open-file error.
                        Throw New ApplicationException
                    End If

                Else
                    Throw New ApplicationException("Neznámý typ souboru (." & Left(filename, 3) & ").")
                End If

                ' The first pass takes at most 4088 (&HFF8) decoded bytes and later passes use
                ' 4096; a short read sets myblk to the number of bytes read.
                myblk = &HFF8
                Dim in_siz As Int64 = instm.Length

                Do While (read) < in_siz
                    ReDim inbuf(&H1000)
                    cnt = instm.Read(inbuf, 0, &H1000)
                    decryptor.Write(inbuf, 0, cnt)
                    decrstm.Position = 0
                    decrout = decrstm.ToArray

                    Dim data As String = ""

                    If cnt <> &H1000 Then myblk = cnt

                    ' When fewer decoded bytes exist than myblk, eight fewer bytes are taken,
                    ' which is the size of one TripleDES block; for example, cnt = 16 with 8
                    ' decoded bytes yields 8 characters.
                    If myblk > decrout.Length Then
                        data = System.Text.Encoding.ASCII.GetString(decrout, 0, myblk - 8)
                    Else
                        data = System.Text.Encoding.ASCII.GetString(decrout, 0, myblk)
                    End If

                    str = str & data
                    myblk = &H1000
                    read = read + cnt
                    Application.DoEvents()
                Loop
                str = str & "="
                instm.Close()
                decrstm.Close()

            Catch e As Exception
                instm.Close()
                decrstm.Close()
                Throw New ApplicationException(e.Message)

            End Try

        Catch ex As Exception
            ' Only the unknown-type and unknown-version messages pass through unchanged; every
            ' other failure, such as a missing file, becomes "Chyba v otevírání souboru.".
            If ex.Message = "Neznámý typ souboru (." & Left(filename, 3) & ")." Or ex.Message = "Neznámá verze souboru (" & Mid(filename, 5, 1) & ")." Then
                Throw New ApplicationException(ex.Message)
            Else
                Throw New ApplicationException("Chyba v otevírání souboru.")
            End If

        End Try
    End Sub
End Class
