Imports System.Threading
Imports Password.NET

''' <summary>
''' The programs' forms all live on one thread with its own message loop, as in the programs, and
''' the tests run their steps there. Modal dialogs are answered from a timer while they are open.
''' </summary>
Friend Module Okna

    Private ReadOnly Zamek As New Object
    Private Vlakno As Control
    Private ReadOnly Odpovedi As New List(Of System.Windows.Forms.Timer)

    Public Sub Spust(akce As Action)
        SyncLock Zamek
            If Vlakno Is Nothing Then
                Dim pripraveno As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        Vlakno = New Control()
                                        Vlakno.CreateControl()
                                        pripraveno.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                pripraveno.WaitOne()
            End If
        End SyncLock
        Dim chyba As Exception = Nothing
        Vlakno.Invoke(Sub()
                          Try
                              akce()
                          Catch ex As Exception
                              chyba = ex
                          Finally
                              ' Answers that no dialog took end with the test.
                              For Each casovac As System.Windows.Forms.Timer In Odpovedi
                                  casovac.Dispose()
                              Next
                              Odpovedi.Clear()
                          End Try
                      End Sub)
        If chyba IsNot Nothing Then Throw New Exception(chyba.ToString(), chyba)
    End Sub

    ''' <summary>Runs odpoved on the next shown form that fits, once.</summary>
    Public Sub Odpovez(Of T As Form)(odpoved As Action(Of T), Optional podminka As Func(Of T, Boolean) = Nothing)
        Dim casovac As New System.Windows.Forms.Timer With {.Interval = 50}
        Odpovedi.Add(casovac)
        AddHandler casovac.Tick, Sub()
                                     Dim nalezeny As T = Nothing
                                     For Each f As Form In Application.OpenForms
                                         If TypeOf f Is T AndAlso f.Visible AndAlso Zobrazeno(f) AndAlso (podminka Is Nothing OrElse podminka(DirectCast(f, T))) Then nalezeny = DirectCast(f, T)
                                     Next
                                     If nalezeny IsNot Nothing Then
                                         casovac.Stop()
                                         odpoved(nalezeny)
                                     End If
                                 End Sub
        casovac.Start()
    End Sub

    ''' <summary>
    ''' Shown has been raised, so Load is over: a Load that calls DoEvents lets the timer tick while
    ''' it still runs (Mono's own flag).
    ''' </summary>
    Private Function Zobrazeno(f As Form) As Boolean
        Return CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Answers the next message box (Mono's MessageBoxForm) whose text holds cast.</summary>
    Public Sub OdpovezZprave(cast As String, vysledek As DialogResult)
        Odpovez(Of Form)(Sub(f) f.DialogResult = vysledek,
                         Function(f) f.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(f).Contains(cast))
    End Sub

    Public Function TextZpravy(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Answers the next open or save file dialog with the path, as a user types it.</summary>
    Public Sub OdpovezSouboru(cesta As String)
        Dim skryte As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Odpovez(Of Form)(Sub(f)
                             Dim dialog As Object = f.GetType().GetField("owner", skryte).GetValue(f)
                             DirectCast(GetType(FileDialog).GetField("fileNameComboBox", skryte).GetValue(dialog), ComboBox).Text = cesta
                             DirectCast(GetType(FileDialog).GetField("openSaveButton", skryte).GetValue(dialog), Button).PerformClick()
                         End Sub, Function(f) f.GetType().Name = "DialogForm")
    End Sub

    ''' <summary>Answers the next password prompt (dlgZadejHeslo).</summary>
    Public Sub OdpovezHeslem(heslo As String, Optional vysledek As DialogResult = DialogResult.OK)
        Odpovez(Of dlgZadejHeslo)(Sub(d)
                                      d.PasswordCheckControl.SelPassword = heslo
                                      If vysledek = DialogResult.OK Then d.OK_Button.PerformClick() Else d.Cancel_Button.PerformClick()
                                  End Sub)
    End Sub

    Public Function Zaznam(typ As String, popis As String, Optional stranka As String = "http://a.example/", Optional platnostDo As Long = 0) As clsHesla
        Return New clsHesla(typ, CLng(Rnd() * 1000000000), stranka, popis, "jan", "Heslo-" & popis, "", "", platnostDo)
    End Function

    ''' <summary>A fresh file in the main window with these records, as if typed in.</summary>
    Public Function HlavniSeZaznamy(ParamArray zaznamy As clsHesla()) As frmHesla
        Dim f As frmHesla = Hlavni()
        cColHesla.Clear()
        For Each z As clsHesla In zaznamy
            cColHesla.Add(z)
        Next
        pStrHeslaFileName = ""
        Ulozeno = False
        UlozenoZaloha = True
        Polozka = 0
        AktualizaceKategoriefrmHeslafrmOkno()
        Assert.True(Cekej(Function() f.tsmUlozitJako.Enabled))
        Return f
    End Function

    ''' <summary>Pumps messages until podminka holds, at most a few seconds.</summary>
    Public Function Cekej(podminka As Func(Of Boolean), Optional sekundy As Integer = 10) As Boolean
        Dim konec As Date = Date.Now.AddSeconds(sekundy)
        While Not podminka() AndAlso Date.Now < konec
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return podminka()
    End Function

    ''' <summary>The main window as the program runs it: shown, activated and its settings read.</summary>
    Public Function Hlavni() As frmHesla
        Dim f As frmHesla = Global.Password.NET.My.MyProject.Forms.frmHesla
        If Not f.Visible Then f.Show()
        If Not Cekej(Function() NacteniNastaveni, 5) Then f.Activate()
        Assert.True(Cekej(Function() NacteniNastaveni))
        Return f
    End Function

End Module
