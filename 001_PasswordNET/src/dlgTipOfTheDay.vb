''' <summary>
''' Shows one of eighteen fixed hint texts in txtTip, picking a random one when the dialog loads and
''' stepping through them in order with the Next button. The Tip field holds the current index. The
''' load handler and btnNext_Click both set it, and ShowTip turns it into text. On load, the check
''' box is filled from Settings.ShowTip, and OK writes the box back as 1 or 0 before closing with an
''' OK result. Both button handlers also reload BezpecnostniLimit from Settings.LockSec.
''' </summary>
Public Class dlgTipOfTheDay

    ''' <summary>
    ''' Index of the hint on screen, shared by the load handler, btnNext_Click and ShowTip; the
    ''' Select in ShowTip sets text only for values 1 to 18.
    ''' </summary>
    Dim Tip As Int16

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec

        ' The setting is kept as an integer flag, 1 when the box is checked and 0 otherwise, the
        ' same encoding the load handler reads.
        If chbShowTip.Checked Then Settings.ShowTip = 1 Else Settings.ShowTip = 0

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgTipOfTheDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passing 0 to GetSystemMenu returns the window menu for editing, and greying SC_CLOSE
        ' disables that menu's Close item.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)

        If Settings.ShowTip = 1 Then chbShowTip.Checked = True Else chbShowTip.Checked = False

        ' Seeding Rnd from the system timer gives a different draw each time the dialog opens.
        Randomize()
' Rnd gives a value from 0 up to but not including 1, so the product is below 100, and assigning
' it to Int16 rounds it: 0.123 times 100 is 12.3, which becomes 12.
check:  Tip = Rnd() * 100

        ' A draw above 18 jumps back to the label and draws again, so the loop ends only with a
        ' value from 0 to 18; for example, 45.67 rounds to 46 and is redrawn.
        If Tip < 0 Or Tip > 18 Then GoTo check

        Call ShowTip()
    End Sub

    Private Sub ShowTip()
        With txtTip
            ' Each case writes its hint into the text box.
            Select Case Tip
                Case 1
                    .Text = "Hesla lze rozčlenit do kategorií a podkategorií (oddělují se "" / "" např. Internet/Emaily, k záznamům je možné přidat poznámky, webové nebo emailové adresy, programy."
                Case 2
                    .Text = "Při kliknutí na odkaz se serverem nebo aplikaci pro přihlášení se automaticky zkopíruje do schránky přihlašovací jméno a po vložení pomocí Ctrl+V se  zkopíruje přihlašovací heslo, které lze vložit stejným způsobem. Po vložení hesla se schránka automaticky vymaže (poznámka: údaje lze vkládat pouze přes Ctrl+V, údaje nelze vkládat přes položku Vložit kontextové nabídky pravého tlačítka myši)."
                Case 3
                    .Text = "Program také automaticky sleduje obsah schránky a při nalezení adresy ze schránky v databázi zkopíruje přihlašovací jméno do schránky a pak lze vkládat údaje pomocí Ctrl+V (poznámka: program sleduje pouze údaje vložené do schránky pomocí Ctrl+C, nesleduje údaje vložené pomocí položky Kopírovat kontextové nabídky pravého tlačítka myši)."
                Case 4
                    .Text = "Schránka, ve které je uloženo přihlašovací jméno nebo heslo se automaticky vymaže po uplynutí časového limitu (2 minuty)."
                Case 5
                    .Text = "Jednotlivým záznamům lze nastavit dobu platnosti hesla, při vypršení platnosti hesla program automaticky upozorní na nutnost změnit heslo."
                Case 6
                    .Text = "Aplikace podporuje vkládání hesel a údajů pomocí přetažení (drag and drop funkce)."
                Case 7
                    .Text = "Program obsahuje i generátor náhodných hesel."
                Case 8
                    .Text = "Záznamy lze  exportovat do *.xml."
                Case 9
                    .Text = "K jednotlivým záznamům můžete přidat do poznámek poznámku, adresu stránky nebo cestu k souboru/programu, který lze otevřít/spustit po kliknutí na danou adresu/cestu."
                Case 10
                    .Text = "Program také obsahuje tzv. Plovoucí okno - je to malé průhledné okno (nezavází při práci) pro práci se záznamy (při uchycení k okraji obrazovky se chová jako hlavní panel nabídky start). Přetáhnutím adresy z prohlížeče do pole Server v Plovoucím okně lze rychle nalézt požadovaný záznam."
                Case 11
                    .Text = "Aplikace obsahuje nástroj pro zjištění hesla skrytého za ***."
                Case 12
                    .Text = "Kliknutím na Nástroje - Zobrazit záznamy před vypršením platnosti hesla se zobrazí záznamy, u kterých je doba do konce platnosti hesla menší než doba uvedená v nastavení aplikace (záložka Zabezpečení, standardně 15 dní)."
                Case 13
                    .Text = "Kliknutím na ikonku zámku se soubor uzamkne, pro odemknutí souboru musíte vložit heslo (Lze použít pouze u uložených . crpf souborů)."
                Case 14
                    .Text = "Program se jedoduše aktualizuje, lze nastavit kontrolu aktualizací při každém spuštění programu nebo týdenní interval pro aktualizace."
                Case 15
                    .Text = "Program má zástupce v System Tray (vedle systémových hodin, lze změnit v nastavení aplikace) - rychlý přístup k programu."
                Case 16
                    .Text = "Pro vymazání všech údajů v registrech vytvořených programem Password.NET lze použít program Password.NET Uninstall."
                Case 17
                    .Text = "Program je také zcela funkční v operačním systému Windows Vista."
                Case 18
                    .Text = "Navštivte stránky programu Password.NET (menu Nápověda)."
            End Select
        End With
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        BezpecnostniLimit = Settings.LockSec
        Tip = Tip + 1
        ' The index wraps around, so from hint 18 the next press shows hint 1 instead of stepping
        ' past the last case.
        If Tip > 18 Then Tip = 1
        Call ShowTip()
    End Sub
End Class
