Imports Password.NET

Public Class Hlavni

    <Fact>
    Public Sub NastaveniNactenaAOAplikaciSeOtevre()
        Spust(Sub()
                  Dim f As frmHesla = Okna.Hlavni()
                  Assert.Equal(CShort(300), Settings.LockSec)
                  Assert.Equal(7, f.lvwZaznamy.Columns.Count)
                  Dim radek As String = Nothing
                  ' Queued before the menu click because About opens modally and PerformClick
                  ' returns only once it closes; the timer's answer reads the label and clicks OK
                  ' while the dialog is up.
                  Odpovez(Of About)(Sub(d)
                                        radek = d.lblUsername.Text
                                        d.OK_Button.PerformClick()
                                    End Sub)
                  f.tsmOProgramu.PerformClick()
                  Assert.Equal("Neregistrovaná kopie.", radek)
              End Sub)
    End Sub

End Class
