Imports Microsoft.Win32
Imports Password.NET_Uninstall

''' <summary>Job 16: the uninstaller removes what the main program wrote to the registry.</summary>
Public Class Odinstalace

    ''' <summary>
    ''' Shows the uninstaller, starts it with OK and returns the lines of its progress list; the
    ''' test reads a line starting with ! as a step that failed.
    ''' </summary>
    Private Shared Function Odinstalovat() As String()
        Using f As New frmUninstall
            f.Show()
            f.OK_Button.PerformClick()
            Return f.lstPrubeh.Items.Cast(Of String)().ToArray()
        End Using
    End Function

    <Fact>
    Public Sub OdstraniSpousteniAAsociaci()
        Spust(Sub()
                  Okna.Hlavni()
                  Okno.NastavitSpusteni(True, "300")
                  Global.Password.NET.FileAssociation()
                  Dim prubeh As String() = Odinstalovat()
                  ' Two lines: one for the run-at-start entry and one for the .crpf association,
                  ' both written just above.
                  Assert.Equal(2, prubeh.Length)
                  Assert.DoesNotContain(prubeh, Function(r) r.StartsWith("!"))
                  Assert.Null(Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("Password.NET"))
                  Assert.Null(Registry.ClassesRoot.OpenSubKey(".crpf"))

                  ' A second run finds nothing left to remove, so every line must report a
                  ' failure.
                  prubeh = Odinstalovat()
                  Assert.All(prubeh, Sub(r) Assert.StartsWith("! Nelze", r))
              End Sub)
    End Sub

End Class
