' Holds the application's shared state and helpers in one module: settings and user structures,
' the loaded record collection cColHesla with the current index Polozka, and flags for unsaved and
' backup state. Helpers wrap file dialogs that return the text "<NULL>" on cancel, shell opening
' through ShellExecute, page download, window-height animation and registration of the .crpf type
' under HKEY_CLASSES_ROOT. The category routines split each record's Typ on "/" and build nested
' TreeView nodes recursively. The value routines fill frmHesla's list from records whose Typ
' equals trvFullPath and then copy that list into frmOkno's combo boxes, so the list must be
' filled first. AnalyzovaniAdresy matches an address against each record's stranka, shows the
' match in both windows and puts its login on the clipboard.
Imports System.IO
Imports System.Net
Imports Microsoft.Win32

Module Module1

    ''' <summary>
    ''' This is the ANSI entry point, so strings are marshalled as ANSI. A return value above 32
    ''' means success.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Opens the address or file through the shell. ShellExecute answers 32 or less when it
    ''' fails, and that throws, as Process.Start does.
    ''' </summary>
    Public Sub OtevritAdresu(ByVal adresa As String)
        ' Empty parameters and directory open the target with no arguments. Show command 1
        ' displays a new window normally.
        Dim vysledek As Integer = ShellExecute(0, "open", adresa, "", "", 1)
        If vysledek <= 32 Then Throw New System.ComponentModel.Win32Exception(vysledek)
    End Sub

    ''' <summary>
    ''' SC_CLOSE is the window-menu Close command. Passing it with MF_GRAYED to EnableMenuItem, on
    ''' the handle from GetSystemMenu(hwnd, 0), greys out that command.
    ''' </summary>
    Public Const SC_CLOSE As Integer = &HF060&

    Public Const MF_GRAYED As Integer = &H1

    ''' <summary>
    ''' With bRevert 0 this returns a modifiable copy of the window menu. A nonzero value restores
    ''' the default menu instead.
    ''' </summary>
    Public Declare Function GetSystemMenu _
    Lib "user32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Public Declare Function EnableMenuItem _
    Lib "user32" (ByVal hMenu As Integer, _
    ByVal wIDEnableItem As Integer, ByVal wEnable As Integer) As Integer
    'Konfigurace aplikace
    Public mApp As ReadySolution.AppConfig

    'ID Selected Folders
    Public AddEdit As Byte

    'Připojeni aktualizací
    Public OknoShow As Boolean
    Public frmOknoText As String

    'Zálohovací soubor nastavení
    Public pStrHeslaFileName As String


    Public Password As String
    'Glogální proměnné
    Public Klic As Byte

    'Proměnné v systémovém zásobníku

    Public Aktualizace As Boolean

    Public Zamknuto As Boolean
    ''' <summary>
    ''' AnalyzovaniAdresy sets this to 1 when it copies a matched login to the clipboard.
    ''' </summary>
    Public LoginPassword As Byte

    ''' <summary>
    ''' AnalyzovaniAdresy stamps this with Date.Now in the same step that sets LoginPassword and
    ''' enables frmHesla.tmrSend.
    ''' </summary>
    Public Tick As Date

    ' Kolekce hesel po načtení
    Public cColHesla As New Collection
    ''' <summary>
    ''' This indexes cColHesla, a Collection numbered from 1, so it must point at a real record
    ''' before SchrankaStav is called with state 1, 2, 5 or 6. Those states read its Popis.
    ''' </summary>
    Public Polozka As Int16 = 0

    ' Proměnná pro uchování, že je soubor uložen, jinak se musí otevřít dialog 
    ' a zeptat se uživatele zda ho chce uložit
    Public Ulozeno As Boolean = True


    'Proměnná, která se změní dle toho, zda je již Auto Záloha s daty provedena
    Public UlozenoZaloha As Boolean = True
    ''' <summary>
    ''' This starts from the constant ZalohaCas (120), which fits in a Byte. Constants are usable
    ''' before their textual declaration.
    ''' </summary>
    Public UlozenoZalohaCas As Byte = ZalohaCas

    'Proměnná, která se změní pokud je právě načten soubor
    Public OtevreniLoad As Boolean = False

    Public NacteniNastaveni As Boolean = False

    Public pwdFile As New MemoryStream

    ''' <summary>
    ''' The value is copied from Settings.LockSec when the module initialises and copied again by
    ''' AnalyzovaniAdresy on a match. As a copy, it doesn't follow later changes to the setting
    ''' until one of these resets runs.
    ''' </summary>
    Public BezpecnostniLimit As Int16 = Settings.LockSec

    ''' <summary>
    ''' The category rebuilds set this to True and the two flags below to False.
    ''' AktualizaceHodnotyfrmHesla fills the list only while this flag and ZobrazitNajitClick are
    ''' both False.
    ''' </summary>
    Public ZobrazitZPredVyprsenim As Boolean = False
    Public ZobrazitNajit As Boolean = False
    Public ZobrazitNajitClick As Boolean = False

    Public objCryptDES As New clsDES
    Public objCryptRSA As New clsRSA

    ''' <summary>
    ''' The Byte members act as on/off switches. The shown code tests ShowTrayIcon,
    ''' ShowFloatingWindow and ExpandGroupsAfterOpenFile against 1, and ShowPassword against 0.
    ''' </summary>
    Structure SSettings

        'Pozice aplikace na obrazovce
        Public ScreenPos As String
        Public FloatingWindowPos As String

        'Parametry aplikace
        Public AlwaysClose As Byte
        Public ShowWindowAfterStart As Byte
        Public ShowInTaskBar As Byte
        Public ExpandGroupsAfterOpenFile As Byte
        Public GeneratePasswordAutomaticaly As Byte
        Public MinToTray As Byte
        Public ShowTrayIcon As Byte
        Public ActivationAfterClick As Byte
        Public CloseToTray As Byte


        'Parametry po spuštění
        Public RunAfterStart As Byte '0 - nic ; 1 - otevřít soubor ; 2 - zamknout aplikaci
        Public FileAfterStart As String

        'Parametry aplikace
        Public CheckAssociation As Byte
        Public ClearClipboard2Min As Byte
        Public ClearClipboardOnExit As Byte


        'Doba nečinnosti v sekundách
        Public LockSec As Int16


        ''' <summary>
        ''' This is the number of days before expiry from which the list colours a record orange. A
        ''' value of 0 or less turns off the warning, and only expired records turn red.
        ''' </summary>
        Public ShowPasswordExpirationDay As Int16

        Public CheckUpdate As Byte
        Public UpdateWeeks As Byte
        Public UpdateWeek As Date

        'Floating Window
        Public ShowFloatingWindow As Byte
        Public FloatingWindowOpacity As Byte

        'Small Configuration
        Public ListView As String
        Public SplitterDistance As String
        Public ShowNotice As Byte
        Public ShowTip As Byte
        Public ShowPassword As Byte

    End Structure

    Structure SUser

        'Proměnná, která ponese jméno uživatele
        Public Username As String

        'Proměnná, která ponese distribuční klíč programu
        Public SerialKey As String

        'Proměnná, která ponese código včetně hodnoty
        Public Castka As UInt64

        'Proměnná, která ponese zpravu o platné/neplatné registraci programu
        Public Registrovano As Byte

        'Pomocné proměnné pro kontrolu dat
        Public Datum As Int64
        Public Cas As String

    End Structure

    'Konstanta pro opětovné uložení záloh za 2 minuty
    Public Const ZalohaCas As Byte = 120

    Public Settings As SSettings
    Public User As SUser

    ''' <summary>
    ''' AktualizaceHodnotyfrmHesla compares this with each record's Typ as a whole string, so it
    ''' must use the same "/"-separated form with no trailing separator.
    ''' </summary>
    Public trvFullPath As String
    Public trvAktivni As Byte

    ''' <summary>
    ''' Cancelling returns the literal "&lt;NULL&gt;" rather than Nothing or an empty string.
    ''' Callers must test for that text.
    ''' </summary>
    Public Function getFile() As String
        Dim dlg As New OpenFileDialog

        With dlg
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Šifrované soubory (*.crpf)|*.crpf|Soubory XML (*.xml)|*.xml"
            .Multiselect = False
            .Title = "Otevřít soubor"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Return .FileName
            Else
                Return "<NULL>"
            End If
        End With
    End Function

    ''' <summary>
    ''' AddExtension appends the chosen filter's extension (.crpf or .xml) when the typed name has
    ''' none. CheckFileExists False lets a new file name through.
    ''' </summary>
    Public Function putFile() As String
        Dim dlg As New SaveFileDialog

        With dlg
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Šifrované soubory (*.crpf)|*.crpf|Soubory XML (*.xml)|*.xml"
            .Title = "Uložit soubor"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Return .FileName
            Else
                Return "<NULL>"
            End If
        End With
    End Function

    ''' <summary>
    ''' This works like getFile but allows any file type, and it also returns "&lt;NULL&gt;" on
    ''' cancel.
    ''' </summary>
    Public Function getFileX() As String
        Dim dlg As New OpenFileDialog

        With dlg
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Všechny soubory (*.*)|*.*"
            .Multiselect = False
            .Title = "Otevřít soubor"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Return .FileName
            Else
                Return "<NULL>"
            End If
        End With
    End Function

    ''' <summary>
    ''' When ShowPassword is 0 the text is replaced by the same number of asterisks, so "abc12"
    ''' becomes "*****" and the length stays visible. Len of Nothing is 0, which yields an empty
    ''' string.
    ''' </summary>
    Public Function TvorbaHesla(ByVal str As String) As String

        'Pokud je zvoleno heslo nezobrazené
        If Settings.ShowPassword = 0 Then

            Dim strDelka As Int16
            Dim strHvezdicky As String
            strDelka = Len(str)
            strHvezdicky = New String("*"c, strDelka)

            Return strHvezdicky
        Else
            Return str
        End If

    End Function


    'Search in the Web
    Public Function DownloadFileWeb(ByVal url As String, ByRef Spojeni As Boolean) As String
        Dim http As System.Net.HttpWebRequest
        Dim resultsStream As System.IO.StreamReader
        Dim results As String

        ' An address without a scheme gets http://; a secure (https://) one keeps its scheme.
        If url.Substring(0, 7) <> "http://" AndAlso url.Substring(0, 8) <> "https://" Then
            url = url.Insert(0, "http://")
        End If

        http = CType(System.Net.HttpWebRequest.Create(url), System.Net.HttpWebRequest)
        Dim webresponse As HttpWebResponse

        Try
            ' GetResponse also throws WebException for error status codes such as 404, so those
            ' take the catch path too. Other exception types are not caught here.
            webresponse = CType(http.GetResponse(), HttpWebResponse)
            Spojeni = True
        Catch ex As WebException
            MessageBox.Show(ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Spojeni = False
            Return ("")
        End Try

        ' The StreamReader decodes the body as UTF-8 unless a byte-order mark says otherwise.
        resultsStream = New StreamReader(webresponse.GetResponseStream)
        results = resultsStream.ReadToEnd
        resultsStream.Close()

        Return (results)

    End Function

    ''' <summary>
    ''' The height moves in 20 equal steps, and the step is rounded into an Int16. For example, 300
    ''' to 500 gives a step of 10, so 20 steps of +10 are applied. Going from 500 to 137 gives
    ''' 363/20 = 18.15, rounded to 18.
    ''' </summary>
    Public Sub AnimaceOkna(form As Form, ValueFrom As Int16, ValueTo As Int16)
        Dim pom As Int16
        Dim Krok As Int16
        ' The steps are applied to the form's current height, not to ValueFrom. ValueFrom only
        ' sets the step size and direction.
        pom = System.Math.Abs(ValueFrom - ValueTo) / 20

        For Krok = 1 To 20
            If (ValueFrom < ValueTo) Then 'Opening
                form.Height += pom

            Else 'Closing
                ' A shrinking step is skipped when it would go below MinimumSize, so closing can
                ' stall early. The final assignment then sets the target.
                If (form.Height - pom >= form.MinimumSize.Height) Then
                    form.Height -= pom
                End If

            End If

            ' DoEvents lets the form repaint between steps. Without it, only the final height
            ' would be seen.
            Application.DoEvents()

        Next

        ' This snaps to the exact target and absorbs the rounding error of the steps. For example,
        ' 18 × 20 = 360, not 363.
        form.Height = ValueTo
    End Sub

    ''' <summary>
    ''' The keys are created under HKEY_CLASSES_ROOT, and writing there normally needs
    ''' administrative rights. CreateSubKey opens keys that already exist, so running this again
    ''' just overwrites the same values.
    ''' </summary>
    Public Sub FileAssociation()
        Dim rk As RegistryKey
        rk = Registry.ClassesRoot.CreateSubKey(".crpf")
        rk.SetValue("", "Šifrovaný soubor crpf")
        rk.SetValue("Content Type", ".crpf")
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\.crpf")
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\.crpf\ShellNew")
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\DefaultIcon")
        ' The icon path points at an .ico file beside the executable in Application.StartupPath.
        rk.SetValue("", Application.StartupPath & "\Password.NET.ico", RegistryValueKind.ExpandString)
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\shell")
        ' The default value of shell names the verb that runs on double-click, here "open".
        rk.SetValue("", "open")
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\shell\open")
        rk.SetValue("", "Open")
        rk.Close()

        rk = Registry.ClassesRoot.CreateSubKey(".crpf\shell\open\command")
        ' Both the executable path and %1 are wrapped in quotes, so paths containing spaces reach
        ' the program as single arguments.
        rk.SetValue("", """" & Application.StartupPath & "\Password.NET.exe"" ""%1""", RegistryValueKind.ExpandString)
        rk.Close()
    End Sub

    ''' <summary>
    ''' Stav selects the balloon message: 1 and 2 report the login or password copied, 3 and 4
    ''' report clearing the clipboard or its failure, and 5 and 6 report failed copies. Nothing
    ''' shows unless ShowTrayIcon is 1, and any other Stav value is ignored.
    ''' </summary>
    Public Sub SchrankaStav(Stav As Byte)

        If Settings.ShowTrayIcon = 1 Then
            If Stav = 1 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET - " & cColHesla(Polozka).Popis, "Přihlašovací jméno bylo vloženo do schránky.", ToolTipIcon.Info)
            ElseIf Stav = 2 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET - " & cColHesla(Polozka).Popis, "Přihlašovací heslo bylo vloženo do schránky.", ToolTipIcon.Info)
            ElseIf Stav = 3 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Schránka byla vymazána.", ToolTipIcon.Info)
            ElseIf Stav = 4 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vymazání schránky se nezdařilo.", ToolTipIcon.Warning)
            ElseIf Stav = 5 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET - " & cColHesla(Polozka).Popis, "Vložení přihlašovacího jména do schránky se nezdařilo.", ToolTipIcon.Warning)
            ElseIf Stav = 6 Then
                frmHesla.NotifyIcon.ShowBalloonTip(1000, "Password.NET - " & cColHesla(Polozka).Popis, "Vložení přihlašovacího hesla do schránky se nezdařilo.", ToolTipIcon.Warning)
            End If
        End If

    End Sub

#Region "Název záložního souboru"

    ''' <summary>
    ''' This finds a free backup name in the same folder, returned through pStrZalohaFileName. For
    ''' "a.crpf", the base name is "Záloha - a.crpf". If that exists along with "Záloha (2) -
    ''' a.crpf", the result is "Záloha (3) - a.crpf". Only *.crpf files in the folder are
    ''' considered.
    ''' </summary>
    Public Sub ZalohaFileName(ByRef pStrZalohaFileName As String, pStrFileName As String)

        Dim strZaloha As String = "Záloha - " & Path.GetFileName(pStrFileName)
        Dim strFileName As String

        Dim fsXml As New DirectoryInfo(Path.GetDirectoryName(pStrFileName))
        Dim fsXmlFiles() As FileInfo = fsXml.GetFiles("*.crpf")
        Dim Polozka As Int16
        Dim i As Int16

        For Polozka = 0 To fsXmlFiles.Length - 1
            strFileName = fsXmlFiles(Polozka).Name
            ' The outer loop only checks whether the unnumbered name exists. Once it does, the
            ' numbered search runs and Exit For ends the outer loop.
            If strZaloha = strFileName Then 'soubor existuje v adresáři
                For z = 2 To Int16.MaxValue
                    Dim blnCheck As Boolean = False
                    For i = 0 To fsXmlFiles.Length - 1
                        strFileName = fsXmlFiles(i).Name
                        ' Each candidate number is compared against every file. blnCheck marks it
                        ' as taken, and the first number not taken ends the search.
                        strZaloha = "Záloha (" & z & ") - " & Path.GetFileName(pStrFileName)
                        If strZaloha = strFileName Then
                            blnCheck = True
                        End If
                    Next
                    If blnCheck = False Then
                        Exit For
                    End If
                Next
                Exit For
            End If
            Application.DoEvents()
        Next

        ' The folder comes from the original path and is joined with a literal backslash.
        pStrZalohaFileName = Path.GetDirectoryName(pStrFileName) & "\" & strZaloha

    End Sub

#End Region

#Region "AktualizaceKategorie"

    Public Sub AnalyzovaniAdresy(Cesta As String)

        Dim i As Int16
        For i = 1 To CInt(cColHesla.Count)
            Try
                ' Records whose stranka can't be read raise an exception, which is swallowed so
                ' the scan continues.
                If cColHesla.Item(i).stranka = Cesta Then
                    GoTo Firefox
                End If
            Catch ex As Exception

            End Try
        Next

        ' Verze pro Internet Explorer a Opera
        Dim Adresa() As String
        Adresa = Split(Cesta, "/")
        Dim pom1 As String

        If Adresa.Length >= 3 Then

            pom1 = Adresa(0) & "//" & Adresa(2) & "/"

            For i = 1 To CInt(cColHesla.Count)
                If cColHesla.Item(i).stranka = pom1 Then
                    GoTo Firefox
                End If
            Next

            If Adresa.Length > 3 Then
                Dim Polozka As Byte
                For Polozka = 3 To Adresa.Length - 1
                    pom1 = pom1 & Adresa(Polozka)
                    For i = 1 To CInt(cColHesla.Count)
                        If cColHesla.Item(i).stranka = pom1 Then
                            GoTo Firefox
                        End If
                    Next
                    pom1 = pom1 & "/"
                    For i = 1 To CInt(cColHesla.Count)
                        If cColHesla.Item(i).stranka = pom1 Then
                            GoTo Firefox
                        End If
                    Next
                Next
            End If
        End If

        Exit Sub

Firefox:
        ' The jump leaves the loop before i increments, so i is still the index of the matching
        ' record here.
        BezpecnostniLimit = Settings.LockSec

        frmHesla.grbHodnoty.Text = cColHesla(i).popis
        frmHesla.lblStranka.Text = cColHesla(i).stranka
        frmHesla.lblLogin.Text = cColHesla(i).login
        ' The password goes through TvorbaHesla so the masking setting is respected, while the
        ' login is shown as is.
        frmHesla.lblPassword.Text = TvorbaHesla(cColHesla(i).Password)
        frmHesla.lblUdaj1.Text = cColHesla(i).udaj1
        frmHesla.lblUdaj2.Text = cColHesla(i).udaj2

        frmOkno.Text = cColHesla(i).popis
        frmOkno.lblLogin.Text = cColHesla(i).login
        frmOkno.lblPassword.Text = TvorbaHesla(cColHesla(i).Password)
        frmOkno.lblUdaj1.Text = cColHesla(i).udaj1
        frmOkno.lblUdaj2.Text = cColHesla(i).udaj2

        ' This sets the module-level Polozka. The Byte Polozka declared inside the If block above
        ' is out of scope here.
        Polozka = i

        'Clipboard ANALYZATOR
        Try
            ' Clipboard.SetText throws for an empty or Nothing string, so a record without a login
            ' reports state 5.
            Clipboard.SetText(cColHesla(Polozka).login, TextDataFormat.Text)
            SchrankaStav(1)
        Catch ex As Exception
            SchrankaStav(5)
        End Try

        LoginPassword = 1
        Tick = Date.Now
        frmHesla.tmrSend.Enabled = True

    End Sub

    'Aktualizace po načtení a úpravách - TreeView v aplikaci a okně FloatingWindow
    Public Sub AktualizaceKategoriefrmHesla()

        ' Each record's Typ is merged into a freshly cleared tree from the root level, so records
        ' that share a prefix share nodes. The flags set here stop the next list refresh from
        ' filling the list.
        ZobrazitZPredVyprsenim = True
        ZobrazitNajit = False
        ZobrazitNajitClick = False

        frmHesla.trvKategorie.Nodes.Clear()

        Dim i As Int16
        For i = 1 To CInt(cColHesla.Count)
            KontrolaPodkategorie(frmHesla.trvKategorie.Nodes, i, 0)
            System.Windows.Forms.Application.DoEvents()
        Next

        If Settings.ExpandGroupsAfterOpenFile = 1 Then
            frmHesla.trvKategorie.ExpandAll()
        End If

    End Sub

    Public Sub AktualizaceKategoriefrmOkno()

        ZobrazitZPredVyprsenim = True
        ZobrazitNajit = False
        ZobrazitNajitClick = False

        ' The floating window's tree is only rebuilt when ShowFloatingWindow is 1. Otherwise it
        ' keeps its previous nodes.
        If Settings.ShowFloatingWindow = 1 Then
            frmOkno.trvKategorie.Nodes.Clear()

            Dim i As Int16
            For i = 1 To CInt(cColHesla.Count)
                KontrolaPodkategorie(frmOkno.trvKategorie.Nodes, i, 0)
                System.Windows.Forms.Application.DoEvents()
            Next

            If Settings.ExpandGroupsAfterOpenFile = 1 Then
                frmOkno.trvKategorie.ExpandAll()
            End If
        End If

    End Sub

    Public Sub AktualizaceKategoriefrmAddEdit(f As dlgAddEdit)

        ' Only AddEdit values 1 and 2 rebuild and expand the dialog's tree. Any other value leaves
        ' it untouched.
        If AddEdit = 1 Or AddEdit = 2 Then
            f.trvKategorie.Nodes.Clear()

            Dim i As Int16
            For i = 1 To CInt(cColHesla.Count)
                KontrolaPodkategorie(f.trvKategorie.Nodes, i, 0)
                System.Windows.Forms.Application.DoEvents()
            Next
        End If

        If AddEdit = 1 Or AddEdit = 2 Then
            f.trvKategorie.ExpandAll()
        End If

    End Sub

    Public Sub AktualizaceKategoriefrmHeslafrmOkno()
        AktualizaceKategoriefrmHesla()
        AktualizaceKategoriefrmOkno()
    End Sub

    ''' <summary>
    ''' This inserts record i's Typ path at depth polozkaFind. For "Web/Mail", level 0 finds or adds
    ''' "Web" among the root nodes, then recurses into its children for "Mail", and stops at the
    ''' last segment. Text must match exactly, and the first match is reused, so this routine never
    ''' adds a duplicate at one level.
    ''' </summary>
    Public Sub KontrolaPodkategorie(ByVal node As TreeNodeCollection, ByVal i As Int16, ByVal polozkaFind As Int16)

        Dim Str() As String = Split(cColHesla(i).Typ, "/")

        Dim found As Boolean = False
        For n As Int16 = 0 To node.Count - 1
            If node(n).Text = Str(polozkaFind) Then
                found = True
                If Not Str.Length - 1 = polozkaFind Then
                    KontrolaPodkategorie(node(n).Nodes, i, polozkaFind + 1)
                End If
                Exit For
            End If
        Next

        If Not found Then
            ' Add appends the node, and no node had this text before, so the rescan lands on the
            ' new node and descends into it.
            node.Add(New System.Windows.Forms.TreeNode(Str(polozkaFind)))
            For j As Int16 = 0 To node.Count - 1
                If node(j).Text = Str(polozkaFind) Then
                    found = True
                    If Not Str.Length - 1 = polozkaFind Then
                        KontrolaPodkategorie(node(j).Nodes, i, polozkaFind + 1)
                    End If
                    Exit For
                End If
            Next
        End If

    End Sub

    'Aktualizace Hodnoty po načtení a úpravách - ListView v aplikaci a okně FloatingWindow
    Public Sub AktualizaceHodnotyfrmHesla(ByVal SmazatVrch As Boolean)

        frmHesla.lvwZaznamy.Items.Clear()

        If ZobrazitZPredVyprsenim = False And ZobrazitNajitClick = False Then

            Dim strPopis As String
            Dim i As Int16
            Dim item As ListViewItem

            For i = 1 To cColHesla.Count
                strPopis = cColHesla.Item(i).popis

                Try
                    item = New ListViewItem(strPopis)

                    ' Only exact Typ matches are listed, so records in subcategories of the
                    ' selected path don't appear.
                    If cColHesla(i).Typ = trvFullPath Then
                        item.ImageIndex = 0
                        Try
                            item.Tag = cColHesla(i).ID
                            item.SubItems.Add(cColHesla(i).stranka)
                            item.SubItems.Add(cColHesla(i).login)
                            item.SubItems.Add(TvorbaHesla(cColHesla(i).Password))
                            item.SubItems.Add(cColHesla(i).udaj1)
                            item.SubItems.Add(cColHesla(i).udaj2)


                            ' PlatnostDo holds a Date.ToBinary value, and 0 means no expiry.
                            If cColHesla(i).platnostdo = 0 Then
                                item.SubItems.Add("")
                            Else
                                item.SubItems.Add(Date.FromBinary(cColHesla(i).platnostdo))
                            End If

                            If Not cColHesla(i).PlatnostDo = 0 Then
                                Dim DatumKontroly As Date = Date.FromBinary(cColHesla(i).PlatnostDo)

                                ' An expiry at or before today's midnight is red. With
                                ' ShowPasswordExpirationDay 7 and expiry on day 10, the check date
                                ' moves to day 3, so days 3 to 9 show orange and day 10 onward
                                ' red.
                                If DatumKontroly <= Date.Now.Date Then
                                    frmHesla.lvwZaznamy.Items.Add(item).BackColor = Color.Red
                                ElseIf Settings.ShowPasswordExpirationDay > 0 Then
                                    DatumKontroly = DatumKontroly.AddDays(-Settings.ShowPasswordExpirationDay)

                                    If DatumKontroly <= Date.Now.Date Then
                                        frmHesla.lvwZaznamy.Items.Add(item).BackColor = Color.Orange
                                    Else
                                        frmHesla.lvwZaznamy.Items.Add(item)
                                    End If
                                Else
                                    frmHesla.lvwZaznamy.Items.Add(item)
                                End If
                            Else
                                frmHesla.lvwZaznamy.Items.Add(item)
                            End If

                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try
                System.Windows.Forms.Application.DoEvents()
            Next
        End If

        'Smazání vrchní části
        If SmazatVrch Then
            'smazání vrchní části
            frmHesla.grbHodnoty.Text = "Popis"
            frmHesla.lblStranka.Text = "Server/Aplikace pro přihlášení"
            frmHesla.lblLogin.Text = "Přihlašovací jméno"
            frmHesla.lblPassword.Text = "Přihlašovací heslo"
            frmHesla.lblUdaj1.Text = "Poznámka 1"
            frmHesla.lblUdaj2.Text = "Poznámka 2"
            frmHesla.lblPlatnostDO.Text = "Platnost hesla do"
        End If

    End Sub

    ''' <summary>
    ''' Item texts and Tags from frmHesla's list are copied into two combo boxes at the same
    ''' indexes, so both stay aligned by position. The list must therefore be filled first.
    ''' </summary>
    Public Sub AktualizaceHodnotyfrmOkno(Smazat As Boolean)

        If Settings.ShowFloatingWindow = 1 Then

            frmOkno.cboHodnoty.Items.Clear()
            frmOkno.cboID.Items.Clear()

            Dim i As Int16
            For i = 0 To frmHesla.lvwZaznamy.Items.Count - 1
                frmOkno.cboHodnoty.Items.Add(frmHesla.lvwZaznamy.Items(i).Text)
                frmOkno.cboID.Items.Add(frmHesla.lvwZaznamy.Items(i).Tag)
                System.Windows.Forms.Application.DoEvents()
            Next

            Try
                ' SelectedItems(0) throws when nothing is selected. The catch leaves the combo
                ' boxes without a selection.
                frmOkno.cboHodnoty.SelectedIndex = frmHesla.lvwZaznamy.SelectedItems(0).Index
                frmOkno.cboID.SelectedIndex = frmHesla.lvwZaznamy.SelectedItems(0).Index
            Catch ex As Exception

            End Try

            If Smazat Then
                'smazání vrchní části
                frmOkno.Text = "Popis"
                frmOkno.lblLogin.Text = "Přihlašovací jméno"
                frmOkno.lblPassword.Text = "Heslo"
                frmOkno.lblUdaj1.Text = "Poznámka 1"
                frmOkno.lblUdaj2.Text = "Poznámka 2"
                frmOkno.lblAnalyzator.Text = "Server"
            End If
        End If
    End Sub


    ''' <summary>
    ''' The order matters, because the floating window copies the list this first call has just
    ''' rebuilt.
    ''' </summary>
    Public Sub AktualizaceHodnotyfrmHeslafrmOkno(Smazat As Boolean)
        AktualizaceHodnotyfrmHesla(Smazat)
        AktualizaceHodnotyfrmOkno(Smazat)
    End Sub

    ''' <summary>
    ''' Starting from the root nodes of TreeView2 with i = 0, this follows TreeView1's selected path
    ''' split on "/" and selects each matching node on the way. It expands the last one, so
    ''' "Web/Mail" selects "Web", then selects and expands "Mail". TreeView1 must have a selected
    ''' node whose FullPath uses "/".
    ''' </summary>
    Public Sub ExpandKategorie(ByVal curnode As TreeNodeCollection, i As Int16, ByRef TreeView1 As TreeView, ByRef TreeView2 As TreeView)

        Dim str() As String = Split(TreeView1.SelectedNode.FullPath, "/")

        Dim n As System.Windows.Forms.TreeNode
        For Each n In curnode
            If n.Text = str(i) Then
                TreeView2.SelectedNode = n
                If i < str.Length - 1 Then
                    ExpandKategorie(n.Nodes, i + 1, TreeView1, TreeView2)
                ElseIf i = str.Length - 1 Then
                    n.Expand()
                    Exit For
                End If
            End If
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' This adds the path str to the dialog's tree, creating any missing nodes. It doesn't change
    ''' expansion.
    ''' </summary>
    Public Sub ExpandKategoriefrmAddEdit(ByVal str As String, f As dlgAddEdit)

        KontrolaPodkategoriefrmAddEdit(f.trvKategorie.Nodes, str, 0)

    End Sub

    ''' <summary>
    ''' The algorithm is the same as in KontrolaPodkategorie, but the path comes from str instead of
    ''' a record's Typ. Existing nodes are reused and missing levels are added, down to the last
    ''' segment.
    ''' </summary>
    Public Sub KontrolaPodkategoriefrmAddEdit(ByVal node As TreeNodeCollection, ByVal str As String, ByVal polozkaFind As Int16)

        Dim strPole() As String = Split(str, "/")

        Dim found As Boolean = False
        For n As Int16 = 0 To node.Count - 1
            If node(n).Text = strPole(polozkaFind) Then
                found = True
                If Not strPole.Length - 1 = polozkaFind Then
                    KontrolaPodkategoriefrmAddEdit(node(n).Nodes, str, polozkaFind + 1)
                End If
                Exit For
            End If
        Next

        If Not found Then
            node.Add(New System.Windows.Forms.TreeNode(strPole(polozkaFind)))
            For j As Int16 = 0 To node.Count - 1
                If node(j).Text = strPole(polozkaFind) Then
                    found = True
                    If Not strPole.Length - 1 = polozkaFind Then
                        KontrolaPodkategoriefrmAddEdit(node(j).Nodes, str, polozkaFind + 1)
                    End If
                    Exit For
                End If
            Next
        End If

        Exit Sub

    End Sub

#End Region

End Module
