Imports System.Threading
Imports Password.NET

''' <summary>
''' The programs' forms all live on one thread with its own message loop, as in the programs, and
''' the tests run their steps there. Modal dialogs are answered from a timer while they are open.
''' </summary>
Friend Module Okna

    Private ReadOnly Zamek As New Object
    Private Vlakno As Control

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
                          End Try
                      End Sub)
        If chyba IsNot Nothing Then Throw New Exception(chyba.ToString(), chyba)
    End Sub

    ''' <summary>Runs odpoved on the next shown form that fits, once.</summary>
    Public Sub Odpovez(Of T As Form)(odpoved As Action(Of T), Optional podminka As Func(Of T, Boolean) = Nothing)
        Dim casovac As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler casovac.Tick, Sub()
                                     Dim nalezeny As T = Nothing
                                     For Each f As Form In Application.OpenForms
                                         If TypeOf f Is T AndAlso f.Visible AndAlso (podminka Is Nothing OrElse podminka(DirectCast(f, T))) Then nalezeny = DirectCast(f, T)
                                     Next
                                     If nalezeny IsNot Nothing Then
                                         casovac.Stop()
                                         odpoved(nalezeny)
                                     End If
                                 End Sub
        casovac.Start()
    End Sub

    ''' <summary>Answers the next message box (Mono's MessageBoxForm) whose text holds cast.</summary>
    Public Sub OdpovezZprave(cast As String, vysledek As DialogResult)
        Odpovez(Of Form)(Sub(f) f.DialogResult = vysledek,
                         Function(f) f.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(f).Contains(cast))
    End Sub

    Public Function TextZpravy(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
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
