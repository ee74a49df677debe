Imports Password.NET

''' <summary>Job 9: preview and printing of the records, page by page.</summary>
Public Class Tisk

    ''' <summary>
    ''' Builds pocet records through Zaznam, described "Záznam 1" to "Záznam n". The first pocet \ 2
    ''' records go to "Web" and the rest to "Banka". For 14 records, 1 to 7 are Web and 8 to 14 are
    ''' Banka. For 1 record, 1 \ 2 is 0, so its only record is Banka.
    ''' </summary>
    Private Shared Function Zaznamy(pocet As Integer) As clsHesla()
        Return Enumerable.Range(1, pocet).Select(Function(i) Zaznam(If(i <= pocet \ 2, "Web", "Banka"), "Záznam " & i)).ToArray()
    End Function

    <Fact>
    Public Sub NahledMaStrankyVsechZaznamuIPriOpakovani()
        Spust(Sub()
                  ' The form from this first call is the one whose preview menu is clicked in
                  ' every round, after the loop reloads its records.
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznamy(1))
                  Dim stranky As New List(Of Integer)
                  ' Previews one record, then 14 records twice, so the page count of a repeated
                  ' run can be compared with the first.
                  For Each pocet As Integer In {1, 14, 14}
                      HlavniSeZaznamy(Zaznamy(pocet))
                      ' The handler is registered before the click that opens the preview dialog,
                      ' because it must be ready when the dialog appears.
                      Odpovez(Of PrintPreviewDialog)(Sub(d)
                                                         ' The page list of PrintPreviewControl is a
                                                         ' non-public field, so it is read through
                                                         ' reflection.
                                                         Dim nahled As Object = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                         ' The field stays Nothing until the preview has laid
                                                         ' out its pages, so the count is read only after it
                                                         ' is filled.
                                                         Cekej(Function() DirectCast(nahled, Reflection.FieldInfo).GetValue(d.PrintPreviewControl) IsNot Nothing)
                                                         ' The length of the page array is the number of
                                                         ' pages in the preview.
                                                         stranky.Add(DirectCast(DirectCast(nahled, Reflection.FieldInfo).GetValue(d.PrintPreviewControl), Array).Length)
                                                         d.Close()
                                                     End Sub)
                      f.tsmNahled.PerformClick()
                  Next
                  ' One record fits on a single page, while 14 records must spill onto at least a
                  ' second page.
                  Assert.Equal(1, stranky(0))
                  Assert.True(stranky(1) > 1)
                  ' The second run of the document starts again from its first page.
                  Assert.Equal(stranky(1), stranky(2))
              End Sub)
    End Sub

    <Fact>
    Public Sub TiskZNabidkyVypiseVsechnyZaznamy()
        ' The printed PDF is expected under HOME/PDF. The files already there are listed first, so
        ' that only a file the print creates counts as new.
        Dim pdf As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim pred As String() = If(Directory.Exists(pdf), Directory.GetFiles(pdf), New String() {})
        Spust(Sub()
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznamy(14))
                  ' Turns on password display so the printout carries the passwords checked below.
                  ' It is set back to 0 after the print.
                  Settings.ShowPassword = 1
                  Dim skryte As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                  ' The print dialog's window is matched by its type name. Its "owner" field leads
                  ' to the PrintDialog, and that dialog's private accept button is clicked to
                  ' confirm the print.
                  Odpovez(Of Form)(Sub(d)
                                       Dim dialog As Object = d.GetType().GetField("owner", skryte).GetValue(d)
                                       DirectCast(GetType(PrintDialog).GetField("accept_button", skryte).GetValue(dialog), Button).PerformClick()
                                   End Sub, Function(d) d.GetType().Name = "DialogForm")
                  ' The print menu can be disabled for a while after loading, so the test waits
                  ' for it before clicking.
                  Assert.True(Cekej(Function() f.tsmTisk.Enabled))
                  f.tsmTisk.PerformClick()
                  Settings.ShowPassword = 0
              End Sub)
        Dim novy As String = Nothing
        ' Polls up to 60 times at 500 ms, so about 30 seconds in all, for a file in the folder
        ' that was not in the earlier list.
        For i As Integer = 1 To 60
            If Directory.Exists(pdf) Then novy = Directory.GetFiles(pdf).Except(pred).FirstOrDefault()
            If novy IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(novy)
        ' The file can appear before it is fully written, so the test gives it one more second
        ' before reading it.
        Threading.Thread.Sleep(1000)
        ' The "-" argument sends the extracted text to standard output. UseShellExecute must be
        ' False for that output to be redirected.
        Dim info As New ProcessStartInfo("pdftotext", """" & novy & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim text As String
        Using p As Process = Process.Start(info)
            ' The output is read to the end before waiting for the process, so a full pipe cannot
            ' block it.
            text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
        For i As Integer = 1 To 14
            ' The trailing line feed keeps "Záznam 1" from matching inside "Záznam 14". Each check
            ' finds its own line.
            Assert.Contains("Záznam " & i & vbLf, text)
            Assert.Contains("Heslo: Heslo-Záznam " & i & vbLf, text)
        Next
        ' Records 8 to 14 are in Banka, and "Strana 2" shows that the 14 records ran onto a second
        ' page.
        Assert.Contains("Kategorie: Banka", text)
        Assert.Contains("Strana 2", text)
    End Sub

    <Fact>
    Public Sub VzhledStrankyOtevreDialogAPoOKNahled()
        Spust(Sub()
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznamy(1))
                  Dim skryte As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                  Dim nahled As Boolean
                  ' The page setup dialog's window is matched by type name. Its OK button is
                  ' reached through the private "owner" and "button_ok" fields and clicked.
                  Odpovez(Of Form)(Sub(d)
                                       Dim dialog As Object = d.GetType().GetField("owner", skryte).GetValue(d)
                                       DirectCast(GetType(PageSetupDialog).GetField("button_ok", skryte).GetValue(dialog), Button).PerformClick()
                                   End Sub, Function(d) d.GetType().Name = "DialogForm")
                  ' Flags that a print preview opened after the page setup OK, then closes the
                  ' preview so the click returns.
                  Odpovez(Of PrintPreviewDialog)(Sub(d)
                                                     nahled = True
                                                     d.Close()
                                                 End Sub)
                  f.tsmVzhledStranky.PerformClick()
                  Assert.True(nahled)
                  ' The margins leave room to print on the landscape page.
                  Dim strana As Printing.PageSettings = f.prnDocument.DefaultPageSettings
                  Assert.True(strana.Margins.Top + strana.Margins.Bottom < strana.Bounds.Height)
              End Sub)
    End Sub

End Class
