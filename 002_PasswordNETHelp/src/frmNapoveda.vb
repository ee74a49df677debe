' Runs a help window in which an embedded browser shows local HTML pages stored beside the
' executable. The start page is picked from the last character of the command line, and later
' pages from the toolbar buttons, the topic buttons or a full-text search. Clicks on .png links
' are caught and the image is shown in a separate preview form instead of in the browser. The
' search reads six section content files, tests each one for the typed text without regard to
' case, writes a results page into the hledani folder and then opens hledani.htm.
Imports System.IO
Imports System.Text.Encoding

Public Class frmNapoveda

#Region "Formulář"

    Private Sub frmNapoveda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Zjištění zda se má načíst požadovaná stránka
        Dim arguments As String
        arguments = Environment.CommandLine
        ' Only the very last character of the whole command line is checked, and the executable
        ' path is part of that line. So a launch ending in "1" opens the password-creation page
        ' and one ending in "2" opens the donation page. Anything else, including a command line
        ' that ends in a quote, falls through to index.htm.
        If arguments.Chars(arguments.Length - 1) = "1" Then
            'Tvorba hesel
            wbrNapoveda.Navigate(Application.StartupPath & "\tvorbahesel.htm")
        ElseIf arguments.Chars(arguments.Length - 1) = "2" Then
            'Darování
            wbrNapoveda.Navigate(Application.StartupPath & "\darovani.htm")
        Else
            'Výchozí
            wbrNapoveda.Navigate(Application.StartupPath & "\index.htm")
        End If
    End Sub
#End Region

#Region "Navigace"
    Private Sub btnGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoBack.Click
        wbrNapoveda.GoBack()
    End Sub
    Private Sub btnGoForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoForward.Click
        wbrNapoveda.GoForward()
    End Sub
    Private Sub btnGoHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoHome.Click
        ' Home always means index.htm, whatever page the form was started on.
        wbrNapoveda.Navigate(Application.StartupPath & "\index.htm")
    End Sub

    ''' <summary>
    ''' The extension test is case-sensitive, so a link ending in ".PNG" is not caught and the
    ''' browser navigates to it normally.
    ''' </summary>
    Private Sub wbrNapoveda_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wbrNapoveda.Navigating
        'Otevření náhledů obrázků
        If Path.GetExtension(e.Url.ToString) = ".png" Then
            Dim CestaObrazek As String
            CestaObrazek = e.Url.ToString

            Try
                'Zobrazení náhledu
                ' The previous picture is released, so its file is no longer held.
                If frmNahled.picNahled.Image IsNot Nothing Then frmNahled.picNahled.Image.Dispose()
                ' The preview form is closed and shown again before the new image is loaded, so
                ' each click starts from a freshly shown form.
                frmNahled.Close()
                frmNahled.Show()
                frmNahled.Text = "Náhled obrázku - " & Path.GetFileName(e.Url.ToString)
                CestaObrazek = CestaObrazek.Replace("file:///", "")
                frmNahled.picNahled.Image = Image.FromFile(CestaObrazek)

                'Zrušení spuštění adresy
                e.Cancel = True

            Catch Ex As FileNotFoundException
                ' When loading fails, e.Cancel is still False at this point, so after the message
                ' the browser goes on to navigate to the image URL itself.
                MessageBox.Show("Soubor nenalezen." & vbNewLine & vbNewLine & CestaObrazek, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch Ex As Exception
                MessageBox.Show("Chyba v aplikaci." & vbNewLine & vbNewLine & "Kód chyby: EWBRN01" & vbNewLine & "Popis chyby: " & Ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The window caption follows the title of each page once it has loaded.
    ''' </summary>
    Private Sub wbrNapoveda_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbrNapoveda.Navigated
        'Zobrazení názvu okna
        Me.Text = wbrNapoveda.DocumentTitle
    End Sub
#End Region

#Region "Témata"
    Private Sub btnSoubory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoubory.Click
        'Práce se soubory
        wbrNapoveda.Navigate(Application.StartupPath & "\soubory.htm")
    End Sub

    Private Sub btnZaznamy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZaznamy.Click
        'Práce se záznamy a kategoriemi
        wbrNapoveda.Navigate(Application.StartupPath & "\zaznamy.htm")
    End Sub

    Private Sub btnPokynyKVytvareniHesel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPokynyKVytvareniHesel.Click
        'Pokyny k vytváření hesel
        wbrNapoveda.Navigate(Application.StartupPath & "\tvorbahesel.htm")
    End Sub

    Private Sub btnDarovani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDarovani.Click
        'Darování
        wbrNapoveda.Navigate(Application.StartupPath & "\darovani.htm")
    End Sub

    Private Sub btnNajitiHesla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNajitiHesla.Click
        'Nalezení hesla
        wbrNapoveda.Navigate(Application.StartupPath & "\nalezenihesla.htm")
    End Sub
#End Region

#Region "Hledání"
    ''' <summary>
    ''' Builds the search results page and opens it.
    ''' </summary>
    Private Sub btnHledat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHledat.Click
        Dim FileContents As String = ""
        Dim Kodovani As Text.Encoding = GetEncoding("windows-1250")
        Dim SR As StreamReader
        Dim CestaObsahAdresar As String = ""
        Dim CestaSoubor As String = ""
        Dim Odkazy As String = ""
        Dim Nazev As String = ""
        Dim Retezec As String = ""

        'Řešení vyhledání prázdného řetězce
NoveMezi:
        ' Rnd() returns a value in [0, 1), so Chr gets 0 to 10 after rounding. For example, 0.37 *
        ' 10 = 3.7 becomes Chr(4). The loop draws again only when the search text is exactly that
        ' one character, because then replacing it would leave the contents unchanged and hide a
        ' real match.
        Retezec = Chr(Rnd() * 10)
        If Retezec = txtHledat.Text Then
            GoTo NoveMezi
        End If

        Try
            ' A non-zero length converts to True. An empty search box therefore does nothing: no
            ' file is written and no navigation happens.
            If Len(txtHledat.Text) Then
                'Načtení stránek a zjištění zda se dané slovo nachází na stránce
                For i As Byte = 1 To 6
                    Select Case i
                        Case 1
                            CestaObsahAdresar = Application.StartupPath & "\obsah\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\index.htm"
                            Nazev = "Obsah"
                        Case 2
                            CestaObsahAdresar = Application.StartupPath & "\soubory\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\soubory.htm"
                            Nazev = "Práce se soubory"
                        Case 3
                            CestaObsahAdresar = Application.StartupPath & "\zaznamy\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\zaznamy.htm"
                            Nazev = "Práce se záznamy a kategoriemi"
                        Case 4
                            CestaObsahAdresar = Application.StartupPath & "\tvorbahesel\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\tvorbahesel.htm"
                            Nazev = "Pokyny k vytváření hesel"
                        Case 5
                            CestaObsahAdresar = Application.StartupPath & "\darovani\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\darovani.htm"
                            Nazev = "Darování"
                        Case 6
                            CestaObsahAdresar = Application.StartupPath & "\nalezenihesla\obsah.htm"
                            CestaSoubor = Application.StartupPath & "\nalezenihesla.htm"
                            Nazev = "Nalezení hesla"
                    End Select

                    ' A section whose file can't be read is searched as empty, not with the text before.
                    FileContents = ""
                    ' Each section's read has its own Try, so a missing or unreadable file reports
                    ' its error and the loop moves on to the next section instead of aborting the
                    ' whole search.
                    Try
                        'Načtení souborů
                        SR = New StreamReader(CestaObsahAdresar, Kodovani)
                        FileContents = SR.ReadToEnd
                        SR.Close()
                    Catch ex As FileNotFoundException
                        MessageBox.Show("Soubor neexistuje." & vbNewLine & vbNewLine & CestaObsahAdresar, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Catch Ex As Exception
                        MessageBox.Show("Chyba v aplikaci." & vbNewLine & vbNewLine & "Kód chyby: EBTNH01" & vbNewLine & "Popis chyby: " & Ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    'Zjištění zda se tam slovo vyskytuje --> nahrazování za nesmyslný výhodný řetězec
                    If FileContents.ToUpper.Replace(txtHledat.Text.ToUpper, Retezec) <> FileContents.ToUpper Then
                        ' The href is the absolute file path of the section page. Each hit adds
                        ' one line, in the fixed section order 1 to 6.
                        Odkazy += "<a href=""" & CestaSoubor & """ target=""_top"">" & Nazev & "</a><br />" & vbNewLine
                    End If
                Next

                'Vyhledávání nic nenašlo
                If Len(Odkazy) = 0 Then
                    ' This replaces the empty link list so the results page always has a body.
                    Odkazy = "Nebylo nic nalezeno."
                End If

                ' The page declares windows-1250, the same encoding the StreamWriter below uses.
                ' The stylesheet link goes one folder up because the file is written into the
                ' hledani subfolder.
                Dim Obsah As String = "<?xml version=""1.0"" encoding=""windows-1250""?>" & vbNewLine & _
                "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.1 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbNewLine & vbNewLine & _
                "<html xmlns=""http://www.w3.org/1999/xhtml"" xml:lang=""cs"">" & vbNewLine & _
                "<head>" & vbNewLine & _
                "<meta http-equiv=""Content-Type"" content=""text/html; charset=windows-1250"" />" & vbNewLine & _
                "<meta http-equiv=""Content-language"" content=""cs"" />" & vbNewLine & _
                "<meta http-equiv=""ImageToolbar"" content=""no"" />" & vbNewLine & _
                "<meta name=""author"" content=""Novák Jan"" />" & vbNewLine & _
                "<title>Nápověda k Programu Password.NET -Vyhledávání</title>" & vbNewLine & _
                "<link rel=""stylesheet"" type=""text/css"" href=""../style.css"" />" & vbNewLine & _
                "</head>" & vbNewLine & vbNewLine & _
                "<body>" & vbNewLine & _
                "<h1>Vyhledávání</h1>" & vbNewLine & _
                Odkazy & vbNewLine & _
                "<div>" & vbNewLine & _
                "<hr id=""cara"" />" & vbNewLine & _
                "</div>" & vbNewLine & vbNewLine & _
                "<div id=""text"">" & vbNewLine & _
                "<p class=""text"">" & vbNewLine & _
                "&copy;2007 by Jan Novák <a href=""http://www.autor.example"" class=""other"" target=""_blank""> www.autor.example</a> | <a href=""http://validator.w3.org"" class=""other"" target=""_blank"">XHTML 1.1 Transitional</a> &amp; <a href=""http://jigsaw.w3.org/css-validator"" class=""other"" target=""_blank"">CSS</a> validní" & vbNewLine & _
                "</p>" & vbNewLine & _
                "</div>" & vbNewLine & _
                "</body>" & vbNewLine & vbNewLine & _
                "</html>"

                'Zápis do souboru obsah.htm ve složce hledání
                Dim Writer As StreamWriter
                ' False means any previous results file is overwritten, not appended to.
                Writer = New StreamWriter(Application.StartupPath & "\hledani\obsah.htm", False, Kodovani)
                Writer.Write(Obsah)
                Writer.Close()

                ' Navigation comes only after the writer is closed, so the results file is
                ' complete on disk when the browser opens hledani.htm.
                wbrNapoveda.Navigate(Application.StartupPath & "\hledani.htm")
            End If

        Catch Ex As Exception
            ' This catches failures outside the per-file reads, such as writing the results file.
            ' In that case no navigation takes place.
            MessageBox.Show("Chyba v aplikaci." & vbNewLine & vbNewLine & "Kód chyby: BTNH01" & vbNewLine & "Popis chyby: " & Ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
