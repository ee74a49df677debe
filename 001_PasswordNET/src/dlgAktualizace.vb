Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Text.ASCIIEncoding

Public Class dlgAktualizace

    ''' <summary>
    ''' Reads one string value from an INI file section. The ANSI entry point is used, and the value
    ''' is written into a caller-sized StringBuilder, so values longer than its capacity come back
    ''' cut short.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
                                                                            ByVal lpApplicationName As String, _
                                                                            ByVal lpKeyName As String, _
                                                                            ByVal lpDefault As String, _
                                                                            ByVal lpReturnedString As StringBuilder, _
                                                                            ByVal nSize As Integer, _
                                                                            ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Reads an integer value from an INI file. The key's text is parsed as a number, and nDefault
    ''' is returned when the key is absent.
    ''' </summary>
    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" ( _
                                                                        ByVal lpApplicationName As String, _
                                                                        ByVal lpKeyName As String, _
                                                                        ByVal nDefault As Integer, _
                                                                        ByVal lpFileName As String) As Integer
    Private Const INTERNET_CONNECTION_OFFLINE As Integer = &H20

    ''' <summary>
    ''' The return value is non-zero when a connection state could be determined. lpdwFlags receives
    ''' state bits such as INTERNET_CONNECTION_OFFLINE, and the connection name is written
    ''' null-terminated into the caller's string buffer.
    ''' </summary>
    Private Declare Function InternetGetConnectedStateEx Lib "wininet.dll" ( _
                   ByRef lpdwFlags As Integer, ByVal lpszConnectionName As String, ByVal dwNameLen As Integer, ByVal dwReserved As Integer) As Integer

    Private Sub dlgAktualizace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Asks Module1 to grey SC_CLOSE on this window's system menu while the update runs.
        Module1.EnableMenuItem(Module1.GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
        ' The form is shown and pumped before the blocking network work, because Load would
        ' otherwise run all of it before the form ever painted.
        Me.Show()
        Application.DoEvents()

        Dim ConnState As Integer
        ' The buffer holds 513 characters but only 512 are announced, which leaves room for the
        ' terminator. The name is later cut at the first vbNullChar: "LAN" followed by a null
        ' gives InStr 4, so Left takes 3 characters.
        Dim ConnName As String = Space(513)
        ' The Integer result is treated as a Boolean here, so any non-zero return counts as
        ' success.
        If (InternetGetConnectedStateEx(ConnState, ConnName, 512, 0)) Then
            ' A set offline bit means a connection exists but is in offline mode, which leads to
            ' the separate offline message below.
            If (ConnState And INTERNET_CONNECTION_OFFLINE) = 0 Then
                Dim res As DialogResult
                res = MessageBox.Show("Nalezeno připojení na internet (" & Strings.Left(ConnName, InStr(1, ConnName, vbNullChar) - 1) & " - Stav online)" & vbCrLf & "Chcete provést aktualizace?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = DialogResult.Yes Then
                    Try
                        picDownload.Visible = True
                        Dim ret As Boolean
                        Dim PocetStahnutychSouboru As Short
                        Dim sRemotePath As String = ""
                        'Stahnani
                        Dim cenc As Encoding = Encoding.GetEncoding("windows-1250")

                        Try

                            ' MkDir throws when the folder already exists, so the exception is
                            ' swallowed and an existing Updates folder is reused.
                            MkDir(Application.StartupPath & "\Updates")
                        Catch ex As Exception
                        End Try

                        lblSoubor.Text = "Navazuji spojení"
                        Application.DoEvents()
                        ' False overwrites the previous update INI. The windows-1250 encoding is
                        ' the one GetPrivateProfileString later reads back through the ANSI API.
                        Dim inifile As New StreamWriter(Application.StartupPath & "\Updates\Password.NET Update.ini", False, cenc)

                        Dim sUrl As String = "http://www.updates.example/Password.NET/"
                        ' The date parts are not zero-padded, so month 3 is sent as "3". User
                        ' values are URL-encoded. The server's reply text is saved as the INI, and
                        ' ret is set by reference to say whether the request succeeded.
                        inifile.Write(DownloadFileWeb(sUrl & "Updates/updates.php?date=" & Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day & "&time=" & Date.Now.TimeOfDay.ToString & "&version=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "&licence=" & WebUtility.UrlEncode(User.Username) & "&serialkey=" & WebUtility.UrlEncode(User.SerialKey), ret))
                        inifile.Close()
                        If ret = True Then
                            ' Passing 0 becomes the string "0", which tells DownloadFile to start
                            ' from the running assembly version. The counter is filled by
                            ' reference across the whole chain of versions.
                            Aktualizace = DownloadFile(0, PocetStahnutychSouboru)
                            If PocetStahnutychSouboru = 0 Then
                                MessageBox.Show("Žádné nové aktualizace.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Počet stáhnutých aktualizací souborů: " & PocetStahnutychSouboru & vbCrLf & "Aktualizace bude dokončena při vypínání programu Password.NET.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                        lblSoubor.Text = "Dokončeno"
                        Me.Close()

                    Catch ex As Exception
                        MessageBox.Show("Chyba v akualizacích." & vbCrLf & Err.Description & vbCrLf & "Spusťte aktualizace znovu.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally

                        Me.Close()
                    End Try
                Else
                    Me.Close()
                End If
            Else
                MessageBox.Show("Nalezeno připojení na internet (" & Strings.Left(ConnName, InStr(1, ConnName, vbNullChar) - 1) & " - Stav offline)" & vbCrLf & "Pro spuštění aktualizace se musíte připojit.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        Else
            MessageBox.Show("Nejste připojeni na internet." & vbCrLf & "Pro spuštění aktualizace se musíte připojit.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling restores BezpecnostniLimit from Settings.LockSec and clears Aktualizace so
        ' nothing is applied later.
        BezpecnostniLimit = Settings.LockSec
        Aktualizace = False
        Try
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Chyba v akualizacích." & vbCrLf & Err.Description & vbCrLf & "Spusťte aktualizace znovu.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Function DownloadFile(ByVal VerzeStahnuta As String, ByRef PocetStahnutychSouboru As Short) As Boolean
        ' One buffer is reused for every INI read, so each value must be copied out with ToString
        ' before the next read.
        Const PRIV_RET_SIZE As Integer = 500
        Dim PRIV_RET As StringBuilder = New StringBuilder(PRIV_RET_SIZE)
        Dim AktualniVerze As String
        GetPrivateProfileString("Password.NET", "AktualniVerze", "", PRIV_RET, PRIV_RET.Capacity(), Application.StartupPath & "\Updates\Password.NET Update.ini")
        AktualniVerze = PRIV_RET.ToString
        Dim Verze As String
        If VerzeStahnuta = "0" Then
            Verze = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        Else
            Verze = VerzeStahnuta
        End If
        Dim AdresaServeru As String
        GetPrivateProfileString("Password.NET", "Server1", "", PRIV_RET, PRIV_RET.Capacity(), Application.StartupPath & "\Updates\Password.NET Update.ini")
        AdresaServeru = PRIV_RET.ToString
        ' When the running or reached version already equals AktualniVerze, nothing is downloaded
        ' and the result stays False.
        If Not AktualniVerze = Verze Then
            ' The count is held in a Byte, so it must lie between 0 and 255. A missing key yields
            ' 0 and skips the loop.
            Dim PocetSouboru As Byte = GetPrivateProfileInt(Verze, "PocetSouboru", 0, Application.StartupPath & "\Updates\Password.NET Update.ini")
            If Not PocetSouboru = 0 Then
                Dim t As Byte
                For t = 1 To PocetSouboru
                    ' For t = 1 the keys read are "File1O", the path on the server, and "File1K",
                    ' the local file name.
                    GetPrivateProfileString(Verze, "File" & t & "O", "", PRIV_RET, PRIV_RET.Capacity(), Application.StartupPath & "\Updates\Password.NET Update.ini")
                    Dim SourcePath As String = PRIV_RET.ToString
                    GetPrivateProfileString(Verze, "File" & t & "K", "", PRIV_RET, PRIV_RET.Capacity(), Application.StartupPath & "\Updates\Password.NET Update.ini")
                    Dim Filename As String = PRIV_RET.ToString
                    ' Only a downloaded file is counted; the result is True once any file came.
                    Dim Stazeno As Boolean = DownloadFile(AdresaServeru, prb1, SourcePath, Filename)
                    If Stazeno Then PocetStahnutychSouboru += 1
                    DownloadFile = DownloadFile Or Stazeno
                Next
            End If
            Dim NovaVerze As String
            ' The default "0" ends the chain when the section has no DalsiVerze key.
            GetPrivateProfileString(Verze, "DalsiVerze", "0", PRIV_RET, PRIV_RET.Capacity(), Application.StartupPath & "\Updates\Password.NET Update.ini")
            NovaVerze = PRIV_RET.ToString
            If Not NovaVerze = "0" Then
                ' The recursive call runs first and shares the same counter. Its result is
                ' combined with this level's, so a download anywhere in the chain makes the result
                ' True.
                Return DownloadFile(NovaVerze, PocetStahnutychSouboru) Or DownloadFile
            End If
        End If
        Return DownloadFile
    End Function

    ''' <summary>
    ''' Streams the file at server address plus relative path into a file under the startup folder,
    ''' in 1000-byte chunks, updating the progress bar and labels. It returns False after showing
    ''' the error message.
    ''' </summary>
    Private Function DownloadFile(ByVal sURL As String, ByVal pProgress As ProgressBar, ByVal Download_Filename As String, ByVal Save_FileName As String) As Boolean
        Dim bBuffer(999) As Byte
        Dim iBytesRead As Integer
        Dim iHttpResponse As HttpWebResponse = Nothing
        Dim iStreamWriter As FileStream = Nothing
        Try
            pProgress.Value = 0
            Dim iHttpRequest As HttpWebRequest = WebRequest.Create(sURL & Download_Filename)

            iHttpResponse = iHttpRequest.GetResponse
            ' CestaVeSlozce throws for names that resolve outside the startup folder. The Catch
            ' block turns that into a False result, so the file is skipped.
            iStreamWriter = New FileStream(CestaVeSlozce(Application.StartupPath, Save_FileName), FileMode.Create)
            Dim iStream As Stream = iHttpRequest.GetResponse.GetResponseStream

            ' ContentLength is -1 when the server sends no length. Clamping it to 0 keeps Maximum
            ' valid, and the bar then stays full.
            pProgress.Maximum = Math.Max(iHttpResponse.ContentLength, 0)

            Do
                ' Read returns 0 only at end of stream. The final pass therefore writes zero bytes
                ' and ends the loop.
                iBytesRead = iStream.Read(bBuffer, 0, 1000)

                iStreamWriter.Write(bBuffer, 0, iBytesRead)

                ' The value is clamped so it never exceeds Maximum. With Maximum 2500, Value 2000
                ' and 1000 bytes read, the sum is 3000, so Value is set to 2500.
                If (pProgress.Value + iBytesRead <= pProgress.Maximum) Then
                    pProgress.Value += iBytesRead
                    pProgress.Refresh()
                Else
                    pProgress.Value = pProgress.Maximum
                    pProgress.Refresh()
                End If
                lblSoubor.Text = Download_Filename
                lblSoubor.Refresh()
                ' CInt rounds half to even, so 1536 bytes gives 1.5 and displays as 2 kb.
                lblFileSize.Text = "Stahuji " & CInt(pProgress.Value / 1024) & "kb z " & CInt(iHttpResponse.ContentLength / 1024) & "kb"
                lblFileSize.Refresh()
                ' Pumping messages keeps the dialog repainting during the synchronous download.
                Application.DoEvents()
            Loop Until iBytesRead = 0
            pProgress.Value = pProgress.Maximum
            iStream.Close()
            iStreamWriter.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(Err.Description, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The file and the response are released after an error too.
            If iStreamWriter IsNot Nothing Then iStreamWriter.Close()
            If iHttpResponse IsNot Nothing Then iHttpResponse.Close()
        End Try
    End Function

    ''' <summary>
    ''' Resolves Soubor under Zaklad and throws IOException if the result escapes that folder. The
    ''' trailing separator stops a sibling such as C:\AppOther from matching the base C:\App. With
    ''' base C:\App, the name "sub\a.dll" resolves to C:\App\sub\a.dll and is accepted, while
    ''' "..\a.dll" resolves to C:\a.dll and is rejected.
    ''' </summary>
    Private Function CestaVeSlozce(ByVal Zaklad As String, ByVal Soubor As String) As String
        Dim sZaklad As String = Path.GetFullPath(Zaklad).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim sCesta As String = Path.GetFullPath(Zaklad & "\" & Soubor)
        If Not sCesta.StartsWith(sZaklad, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Neplatná cesta souboru: " & Soubor)
        End If
        Return sCesta
    End Function
End Class
