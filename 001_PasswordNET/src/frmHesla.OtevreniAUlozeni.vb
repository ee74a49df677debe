' Loads and saves the password list held in cColHesla, either as plain XML (.xml) or as an
' encrypted .crpf file handled by objCryptRSA with the current Password. Loading puts the file
' bytes, or the decrypted bytes, into a MemoryStream, openXML turns the hesla/heslo elements into
' clsHesla items, and the form then refreshes its views and counts passwords near expiry. Saving
' runs saveXML either straight to a file or into a MemoryStream that is encrypted twice: first to
' a backup path, then to the target file. pStrHeslaFileName, Ulozeno and UlozenoZaloha carry the
' current file and save state for the rest of the form.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

#Region "Form prace"

    ''' <summary>
    ''' After dlgZmenitHeslo returns OK, the open .crpf file is re-encrypted with whatever Password
    ''' holds at that point; an .xml file is left untouched, and the dialog is closed for every
    ''' result.
    ''' </summary>
    Private Sub tsmZmenitHeslo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZmenitHeslo.Click
        Dim ZalohaSoubor As String
        Dim Buffer As MemoryStream
        With New dlgZmenitHeslo
            .Owner = Me
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                If Path.GetExtension(pStrHeslaFileName) = ".crpf" Then
                    ' Each encryption pass gets its own buffer, so the backup and the main file
                    ' come from separate serializations of cColHesla.
                    Buffer = New MemoryStream
                    'Zálohování souboru "hesla.crpf" kvůli možnosti obnovení
                    If saveXML(Buffer) Then
                        ' ZalohaSoubor starts empty and is handed to ZalohaFileName with the
                        ' current file name; it is then the path that the backup is encrypted to.
                        ZalohaSoubor = ""
                        ZalohaFileName(ZalohaSoubor, pStrHeslaFileName)
                        If Not objCryptRSA.EncryptRSA(Buffer, ZalohaSoubor, Password, prbPrubeh) Then
                            ' A failed backup encryption jumps into the Else branch below, so it
                            ' shows the same status text and error as a failed serialization.
                            GoTo UlozeniPuvodnihoSouboruChyba
                        Else
                            If Settings.ShowTrayIcon = 1 Then
                                NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Info)
                            End If
                            lblStav.Text = "Soubor zálohy byl uložen."
                            ' ZalohaCas is copied into UlozenoZalohaCas on success and on failure
                            ' alike, so the backup time is recorded even when no backup was
                            ' written.
                            UlozenoZaloha = True
                            UlozenoZalohaCas = ZalohaCas
                        End If
                    Else
UlozeniPuvodnihoSouboruChyba:
                        lblStav.Text = "Chyba v ukládání zálohy souboru."
                        ' With the tray icon on, the error appears as a balloon; otherwise a modal
                        ' message box is shown.
                        If Settings.ShowTrayIcon = 1 Then
                            NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Error)
                        Else
                            MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        UlozenoZaloha = False
                        UlozenoZalohaCas = ZalohaCas
                    End If

                    ' The main file is written even when the backup failed; a backup error does
                    ' not stop this step.
                    Buffer = New MemoryStream
                    'Uložení souboru "hesla.crpf"
                    If saveXML(Buffer) Then
                        If Not objCryptRSA.EncryptRSA(Buffer, pStrHeslaFileName, Password, prbPrubeh) Then
                            ' An encryption failure lands in the same branch as a serialization
                            ' failure: status cleared, error shown, data marked unsaved.
                            GoTo UlozeniPuvodnihoSouboruChyba2
                        Else
                            lblStav.Text = "Soubor byl uložen."
                            ' The title shows the file name without its extension, e.g. "hesla - "
                            ' & frmOknoText for a file named hesla.crpf.
                            Me.Text = Path.GetFileNameWithoutExtension(pStrHeslaFileName) & " - " & frmOknoText
                            Ulozeno = True
                        End If
                    Else
UlozeniPuvodnihoSouboruChyba2:
                        lblStav.Text = ""
                        MessageBox.Show("Chyba v ukládání souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Ulozeno = False
                    End If
                End If
            End If
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Opens the Windows shell Properties sheet for the current file through ShellExecuteEx with
    ''' the "properties" verb.
    ''' </summary>
    Private Sub tsmVlastnosti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVlastnosti.Click
        Dim SEI As New SHELLEXECUTEINFO

        ' cbSize must hold the marshalled size of the structure, as ShellExecuteEx requires.
        SEI.cbSize = Runtime.InteropServices.Marshal.SizeOf(SEI)
        ' These flags follow the Win32 SEE_MASK values: INVOKEIDLIST lets the "properties" verb be
        ' resolved by the shell, and FLAG_NO_UI suppresses the shell's error dialogs.
        SEI.fMask = SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_INVOKEIDLIST Or SEE_MASK_FLAG_NO_UI
        SEI.hwnd = Me.Handle
        SEI.lpVerb = "properties"
        SEI.lpFile = pStrHeslaFileName
        ShellExecuteEx(SEI)
    End Sub

#End Region

#Region "Open/Save XML SUBS"

    ''' <summary>
    ''' An empty name means "ask the user" (unless OtevreniLoad is set), "&lt;NULL&gt;" means a
    ''' cancelled choice and opens nothing, and any other value is opened directly.
    ''' </summary>
    Private Sub OtevreniSouboru(Optional ByVal pStrNewFileName As String = "")
        Dim Buffer As MemoryStream
        Dim i As Short
        Dim d As Date
        Dim h As Short

        ' Both flags are set before any exit, so even a failed or cancelled load leaves the list
        ' counted as saved.
        Ulozeno = True
        UlozenoZaloha = True

        ' Under OtevreniLoad a missing file, including an empty name, raises FileNotFoundException
        ' to the caller instead of showing a dialog.
        If OtevreniLoad And Not File.Exists(pStrNewFileName) Then
            Throw New FileNotFoundException("Soubor neexistuje!", pStrNewFileName)
        End If
        If Not OtevreniLoad And Len(pStrNewFileName) = 0 And pStrNewFileName <> "<NULL>" Then
            'Hledání souboru který se má otevřít
            pStrNewFileName = getFile()
        End If
        ' If the prompt returned empty or "<NULL>", nothing below runs and the current data stays
        ' loaded.
        If Len(pStrNewFileName) <> 0 And pStrNewFileName <> "<NULL>" Then
            ' The file name and list are replaced before anything is read, so every failure below
            ' ends with an empty list and the views already refreshed to that state.
            pStrHeslaFileName = pStrNewFileName 'Název souboru, který se má otevřít
            Buffer = New MemoryStream
            cColHesla.Clear()
            AktualizaceHodnotyfrmHeslafrmOkno(True)
            AktualizaceKategoriefrmHeslafrmOkno()

            Dim reader As FileStream
            Dim data() As Byte

            ' Any extension other than .xml or .crpf leaves Buffer empty, so openXML fails and the
            ' error path runs.
            If Path.GetExtension(pStrNewFileName) = ".xml" Then
                ' Načtení XML nešifrovaného souboru
                reader = New FileStream(pStrNewFileName, FileMode.Open, FileAccess.Read)
                ' The whole file is read in one call into an array sized to its length.
                ReDim data(CInt(reader.Length) - 1)
                reader.Read(data, 0, reader.Length)
                reader.Close()
                Buffer.Write(data, 0, data.Length)

            ElseIf Path.GetExtension(pStrNewFileName) = ".crpf" Then
                ' Načtení XML šifrovaného souboru
                With New dlgZadejHeslo
                    .Owner = Me
                    .ShowDialog()
                    ' Cancelling the password dialog goes to the shared error path, which clears
                    ' everything and shows the load error.
                    If Not .DialogResult = Windows.Forms.DialogResult.OK Then
                        GoTo OtevreniSouboruchyba
                    Else
                        .Close()
                    End If
                End With

                ' When opening under OtevreniLoad, the form is made topmost before decryption
                ' starts.
                If OtevreniLoad Then
                    TopMost = True
                End If

                ' PripravaDecryptRSA receives the path, Password, the target Buffer and the
                ' progress bar; a False result takes the error path.
                If Not objCryptRSA.PripravaDecryptRSA(pStrNewFileName, Password, Buffer, prbPrubeh) Then
                    GoTo OtevreniSouboruchyba
                End If
            End If

            ' A file that parses but holds no records is handled like a failed load: title reset,
            ' file name cleared, error shown.
            If openXML(Buffer) Then
                If cColHesla.Count > 0 Then
                    lblStav.Text = "Načteno"
                    Me.Text = Path.GetFileNameWithoutExtension(pStrNewFileName) & " - " & frmOknoText
                Else
                    lblStav.Text = ""
' This label is shared by a cancelled password, a decryption failure, a parse failure and an empty
' file.
OtevreniSouboruchyba:
                    Me.Text = frmOknoText
                    cColHesla.Clear()
                    AktualizaceKategoriefrmHeslafrmOkno()
                    AktualizaceHodnotyfrmHeslafrmOkno(True)
                    pStrHeslaFileName = ""
                    MessageBox.Show("Chyba při načítání obsahu souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                GoTo OtevreniSouboruchyba
            End If

            'Zapisování zprávy o počtu položek kterým je třeba vypršelo heslo
            If cColHesla.Count > 0 Then
                h = 0
                ' Counts records with a nonzero PlatnostDo that are already expired or within
                ' ShowPasswordExpirationDay days of it; e.g. expiry on the 10th, setting 3, today
                ' the 7th: 10−3 = 7 ≤ 7, so the record is counted.
                For i = 1 To cColHesla.Count
                    Try
                        If cColHesla.Item(i).PlatnostDo <> 0 Then
                            Try
                                ' PlatnostDo holds a Date.ToBinary value; values that cannot be
                                ' decoded are skipped by the empty Catch and not counted.
                                d = Date.FromBinary(cColHesla.Item(i).PlatnostDo)
                                If d <= Date.Now.Date Then
                                    h += 1
                                ElseIf Settings.ShowPasswordExpirationDay > 0 Then
                                    d = d.AddDays(-Settings.ShowPasswordExpirationDay)
                                    If d <= Date.Now.Date Then
                                        h += 1
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    Catch ex As Exception

                    End Try
                    ' DoEvents after each record keeps the window responsive during long lists.
                    System.Windows.Forms.Application.DoEvents()
                Next

                ' Both branches differ only in wording: Yes shows the filtered view through the
                ' menu handler, and No refreshes the unfiltered view.
                If h = 1 Then
                    Select Case MessageBox.Show("Je nutné změnit heslo u 1 zaznamu." & vbNewLine & vbNewLine & "Chcete zobrazit záznamy před vypršením platnosti hesla?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(Me, New System.EventArgs)
                        Case Else
                            AktualizaceHodnotyfrmHeslafrmOkno(True) 'Zobrazení položek bez omezení před vypršením platnosti hesla
                    End Select
                ElseIf h > 1 Then
                    Select Case MessageBox.Show("Je nutné změnit heslo u " & h & " zaznamů." & vbNewLine & vbNewLine & "Chcete zobrazit záznamy před vypršením platnosti hesla?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(Me, New System.EventArgs)
                        Case Else
                            AktualizaceHodnotyfrmHeslafrmOkno(True)
                    End Select
                Else
                    AktualizaceHodnotyfrmHeslafrmOkno(True)
                End If
                AktualizaceKategoriefrmHeslafrmOkno()
            End If
        End If
    End Sub

    ''' <summary>
    ''' OtevritNovyUlozitDropClose picks the action after a successful save: 1 prompts for another
    ''' file, 2 clears to an empty list, 3 keeps FileName as the current file, 4 opens sFile, and 5
    ''' is used while closing, where a failure cancels e. Any other value only updates the status.
    ''' </summary>
    Private Sub UlozeniSouboru(ByVal OtevritNovyUlozitDropClose As Byte, Optional ByVal sFile As String = "", Optional ByRef e As FormClosingEventArgs = Nothing)
        Dim FileName As String, VymazatSouborPoChybe As Boolean
        FileName = ""
        VymazatSouborPoChybe = False

        ' An existing current name is reused; otherwise putFile asks for one, and "<NULL>" means
        ' the user cancelled.
        If Len(pStrHeslaFileName) <> 0 And pStrHeslaFileName <> "<NULL>" Then
            FileName = pStrHeslaFileName
        Else
            FileName = putFile()
            ' Only a new file chosen here is deleted after a failed save; an existing file is never
            ' removed.
            VymazatSouborPoChybe = Not File.Exists(FileName)
            If FileName <> "<NULL>" Then
                If Path.GetExtension(FileName) = ".crpf" Then
                    ' For a new .crpf file, dlgUkladani's Cancel takes the failure path, while
                    ' Abort shows an error, marks both flags saved and returns without writing
                    ' anything.
                    With New dlgUkladani
                        .Owner = Me
                        .ShowDialog()
                        If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                            GoTo UlozeniPuvodnihoSouboru
                        ElseIf .DialogResult = Windows.Forms.DialogResult.Abort Then
                            MessageBox.Show("Chyba v ukládání souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Ulozeno = True
                            UlozenoZaloha = True
                            Exit Sub
                        End If
                        .Close()
                    End With
                End If
            End If
        End If
        ' A "<NULL>" name skips everything: no message is shown and the flags stay unchanged;
        ' other extensions are skipped silently too.
        If FileName <> "<NULL>" Then
            ' .xml is written directly as plain text with no backup, then jumps to Hotovo for the
            ' follow-up action.
            If Path.GetExtension(FileName) = ".xml" Then 'Uložení nešifrovaného souboru
                If saveXML(FileName) Then
                    GoTo Hotovo
                Else
                    GoTo UlozeniPuvodnihoSouboru
                End If
            ElseIf Path.GetExtension(FileName) = ".crpf" Then 'Uložení šifrovaného souboru
                ' .crpf uses the same backup-then-main order as the password change: a backup
                ' failure is reported but the main file is still written.
                Dim Buffer As New MemoryStream
                'Zálohování souboru "hesla.crpf" kvůli možnosti obnovení
                If saveXML(Buffer) Then
                    Dim ZalohaSoubor As String = ""
                    ZalohaFileName(ZalohaSoubor, FileName)
                    If Not objCryptRSA.EncryptRSA(Buffer, ZalohaSoubor, Password, prbPrubeh) Then
                        GoTo UlozeniPuvodnihoSouboruChyba
                    Else
                        If Settings.ShowTrayIcon = 1 Then
                            NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & Path.GetFileName(FileName), ToolTipIcon.Info)
                        End If
                        lblStav.Text = "Soubor zálohy byl uložen."
                        UlozenoZaloha = True
                        UlozenoZalohaCas = ZalohaCas
                    End If
                Else
UlozeniPuvodnihoSouboruChyba:
                    lblStav.Text = "Chyba v ukládání zálohy souboru."
                    If Settings.ShowTrayIcon = 1 Then
                        NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & Path.GetFileName(FileName), ToolTipIcon.Error)
                    Else
                        MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    UlozenoZaloha = False
                    UlozenoZalohaCas = ZalohaCas
                End If

                Buffer = New MemoryStream
                'Uložení souboru "hesla.crpf"
                If saveXML(Buffer) Then
                    If Not objCryptRSA.EncryptRSA(Buffer, FileName, Password, prbPrubeh) Then
                        GoTo UlozeniPuvodnihoSouboru
                    Else
' Hotovo is reached by both the .xml and the .crpf success paths.
Hotovo:
                        lblStav.Text = "Soubor byl uložen."
                        ' Calling with no name makes OtevreniSouboru prompt for the file to open.
                        If OtevritNovyUlozitDropClose = 1 Then
                            OtevreniSouboru()
                        ElseIf OtevritNovyUlozitDropClose = 2 Then
                            ' Resets the list, the current file and all view filters, and closes
                            ' dlgFind, giving an empty unnamed document.
                            cColHesla.Clear()
                            pStrHeslaFileName = ""
                            Ulozeno = True
                            Polozka = 0
                            ZobrazitZPredVyprsenim = False
                            ZobrazitNajit = False
                            ZobrazitNajitClick = False
                            dlgFind.Close()
                            AktualizaceKategoriefrmHeslafrmOkno()
                            AktualizaceHodnotyfrmHeslafrmOkno(True)
                            lblStav.Text = "Hotovo"
                            Me.Text = frmOknoText
                        ElseIf OtevritNovyUlozitDropClose = 3 Then
                            pStrHeslaFileName = FileName
                            Me.Text = Path.GetFileNameWithoutExtension(FileName) & " - " & frmOknoText
                            Ulozeno = True
                        ElseIf OtevritNovyUlozitDropClose = 4 Then
                            pStrHeslaFileName = FileName
                            ' sFile is opened only after FileName has been recorded as the current
                            ' file.
                            OtevreniSouboru(sFile)
                        ElseIf OtevritNovyUlozitDropClose = 5 Then
                            pStrHeslaFileName = FileName
                            Ulozeno = True
                        End If
                    End If
                Else
UlozeniPuvodnihoSouboru:
                    ' VymazatSouborPoChybe is set only when putFile chose a file that did not
                    ' exist, so only that new file is removed; delete errors are swallowed.
                    If VymazatSouborPoChybe Then
                        Try
                            'Odstranění vytvořeného souboru
                            File.Delete(FileName)
                        Catch ex As Exception

                        End Try
                        pStrHeslaFileName = ""
                    End If

                    lblStav.Text = ""
                    MessageBox.Show("Chyba v ukládání souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' Case 5 sets e.Cancel, so callers passing 5 must supply the
                    ' FormClosingEventArgs.
                    If OtevritNovyUlozitDropClose = 5 Then
                        e.Cancel = True
                    End If
                    Ulozeno = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds cColHesla from the XML in the stream; any exception, such as malformed XML or a
    ''' non-numeric platnostdo, returns False, and records added before it remain in the new
    ''' collection.
    ''' </summary>
    Private Function openXML(ByRef stwFilePassword As MemoryStream) As Boolean
        Dim doc As New XmlDocument()
        cColHesla = New Collection
        Try
            Dim typestring As String = ""
            Dim pagestring As String = ""
            Dim popisstring As String = ""
            Dim loginstring As String = ""
            Dim passwordstring As String = ""
            Dim udaj1string As String = ""
            Dim udaj2string As String = ""
            Dim datumstring As String = ""
            Dim noveID As Long
            Dim platnost As Long

            ' The stream is rewound because callers hand it over positioned at the end of the
            ' written data.
            stwFilePassword.Position = 0
            doc.Load(stwFilePassword)

            Dim navigator As XPathNavigator = doc.CreateNavigator()

            ' Selects each heslo element under the root hesla; each one becomes one record.
            Dim nodeIterator As XPathNodeIterator = navigator.Select("hesla/heslo")

            While (nodeIterator.MoveNext())
                ' Fields are reset per record, so a missing child element yields an empty string
                ' rather than the previous record's value.
                typestring = ""
                pagestring = ""
                popisstring = ""
                loginstring = ""
                passwordstring = ""
                udaj2string = ""
                udaj1string = ""
                datumstring = ""
                ' The navigator steps into the heslo element's children and matches each one by
                ' name; unknown names are ignored, and the outer loop ends when
                ' MoveToNextAttribute finds no further attribute.
                nodeIterator.Current.MoveToFirstAttribute()

                Do
                    nodeIterator.Current.MoveToFirstChild()
                    Do
                        Select Case nodeIterator.Current.Name
                            Case "typ"
                                typestring = nodeIterator.Current.Value
                            Case "stranka"
                                pagestring = nodeIterator.Current.Value
                            Case "popis"
                                popisstring = nodeIterator.Current.Value
                            Case "login"
                                loginstring = nodeIterator.Current.Value
                            Case "password"
                                passwordstring = nodeIterator.Current.Value
                            Case "udaj1"
                                udaj1string = nodeIterator.Current.Value
                            Case "udaj2"
                                udaj2string = nodeIterator.Current.Value
                            Case "platnostdo"
                                datumstring = nodeIterator.Current.Value
                        End Select
                    Loop While nodeIterator.Current.MoveToNext()

                    ' A missing or empty platnostdo becomes 0, which the expiry check treats as
                    ' "no expiry".
                    If Len(datumstring) <> 0 Then
                        platnost = Convert.ToInt64(datumstring)
                    Else
                        platnost = 0
                    End If

                    ' IDs are random and are never written by saveXML, so each record gets a new
                    ' ID on every load.
                    noveID = CLng(Rnd(Rnd(1.0E+18F)) * 1.0E+18F)

                    cColHesla.Add(New clsHesla(typestring, noveID, pagestring, popisstring, loginstring, passwordstring, udaj1string, udaj2string, platnost))
                Loop While nodeIterator.Current.MoveToNextAttribute()
            End While

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes cColHesla as indented plain XML in windows-1250, using the element layout that
    ''' openXML reads; the writer is closed in Finally, so the file is released after a write
    ''' failure too.
    ''' </summary>
    Private Function saveXML(ByVal iFileName As String) As Boolean
        Dim xtr As XmlTextWriter = New XmlTextWriter(iFileName, System.Text.Encoding.GetEncoding("windows-1250"))

        xtr.Formatting = System.Xml.Formatting.Indented
        xtr.Indentation = 4

        xtr.WriteStartDocument()

        Try

            With xtr
                .WriteStartElement("hesla")
                ' Collection items are 1-based, so the loop runs from 1 to Count.
                For i As Integer = 1 To cColHesla.Count
                    .WriteStartElement("heslo")
                    .WriteStartElement("typ")
                    .WriteString(cColHesla.Item(i).Typ)
                    .WriteEndElement()
                    .WriteStartElement("popis")
                    .WriteString(cColHesla.Item(i).Popis)
                    .WriteEndElement()
                    .WriteStartElement("stranka")
                    .WriteString(cColHesla.Item(i).Stranka)
                    .WriteEndElement()
                    .WriteStartElement("login")
                    .WriteString(cColHesla.Item(i).Login)
                    .WriteEndElement()
                    .WriteStartElement("password")
                    .WriteString(cColHesla.Item(i).Password)
                    .WriteEndElement()
                    .WriteStartElement("udaj1")
                    .WriteString(cColHesla.Item(i).Udaj1)
                    .WriteEndElement()
                    .WriteStartElement("udaj2")
                    .WriteString(cColHesla.Item(i).Udaj2)
                    .WriteEndElement()
                    .WriteStartElement("platnostdo")
                    ' PlatnostDo is written as its number in text form, which openXML reads back
                    ' with Convert.ToInt64.
                    .WriteString(cColHesla.Item(i).PlatnostDo)
                    .WriteEndElement()
                    .WriteEndElement()
                Next
                .WriteEndElement()
            End With

            Return True
        Catch ex As Exception
            Return False
        Finally
            xtr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same layout as the file version but unindented and written into Buffer; the position is left
    ''' at the end of the data, which openXML and the encryptor work from.
    ''' </summary>
    Private Function saveXML(ByRef Buffer As MemoryStream) As Boolean
        Dim xtr As XmlTextWriter = New XmlTextWriter(Buffer, System.Text.Encoding.GetEncoding("windows-1250"))

        xtr.Formatting = System.Xml.Formatting.None
        xtr.Indentation = 0

        xtr.WriteStartDocument()

        Try
            With xtr
                .WriteStartElement("hesla")
                For i As Integer = 1 To cColHesla.Count
                    .WriteStartElement("heslo")
                    .WriteStartElement("typ")
                    .WriteString(cColHesla.Item(i).typ)
                    .WriteEndElement()
                    .WriteStartElement("popis")
                    .WriteString(cColHesla.Item(i).popis)
                    .WriteEndElement()
                    .WriteStartElement("stranka")
                    .WriteString(cColHesla.Item(i).stranka)
                    .WriteEndElement()
                    .WriteStartElement("login")
                    .WriteString(cColHesla.Item(i).login)
                    .WriteEndElement()
                    .WriteStartElement("password")
                    .WriteString(cColHesla.Item(i).password)
                    .WriteEndElement()
                    .WriteStartElement("udaj1")
                    .WriteString(cColHesla.Item(i).udaj1)
                    .WriteEndElement()
                    .WriteStartElement("udaj2")
                    .WriteString(cColHesla.Item(i).udaj2)
                    .WriteEndElement()
                    .WriteStartElement("platnostdo")
                    .WriteString(cColHesla.Item(i).platnostdo)
                    .WriteEndElement()
                    .WriteEndElement()
                Next
                .WriteEndElement()
            End With

            Return True
        Catch ex As Exception
            Return False
        Finally
            ' The writer is only flushed, not closed, so the pending output reaches Buffer while
            ' Buffer stays open for the following encryption.
            xtr.Flush()
        End Try
    End Function

#End Region

End Class
