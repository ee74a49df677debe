#Region " + Přídavné jmenné prostory "

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

#End Region

Partial Public Class frmHesla
   Inherits System.Windows.Forms.Form

#Region " + Metody "

   '--- Setřídění záznamů
   Private Sub SeraditZaznamy(ByVal AZ As Boolean)
      ' This local Typ hides the form's Typ field, and the sort leaves that field unchanged.
      Dim Typ, Popis, Stranka, sLogin, sPassword, sExtra1, sExtra2, sPlatnost As String
      ' The counters are Short, so the collection can hold at most 32767 records.
      Dim I, J, L, M As Short
      Dim rS As Boolean

      If AZ Then      '--- Vzestupně

         For I = 1 To cColHesla.Count
            For J = 1 To cColHesla.Count - 1
               ' Records swap only when strictly out of order, so records with equal types never
               ' swap and keep their order. Each pass moves the largest remaining type to the end;
               ' zero or one record runs no comparison.
               rS = (cColHesla(J).typ > cColHesla(J + 1).typ) And cColHesla(J).typ <> cColHesla(J + 1).typ
               If rS Then
                  ' The swap moves field values, not objects, so each position keeps its own
                  ' record object. Any new record field must be added to all three blocks of both
                  ' branches, or it stays behind.
                  Typ = CStr(cColHesla(J).Typ)
                  Popis = CStr(cColHesla(J).Popis)
                  Stranka = CStr(cColHesla(J).Stranka)
                  sLogin = CStr(cColHesla(J).Login)
                  sPassword = CStr(cColHesla(J).Password)
                  sExtra1 = CStr(cColHesla(J).Udaj1)
                  sExtra2 = CStr(cColHesla(J).Udaj2)
                  sPlatnost = CStr(cColHesla(J).PlatnostDo)

                  cColHesla(J).Typ = cColHesla(J + 1).Typ
                  cColHesla(J).Popis = cColHesla(J + 1).Popis
                  cColHesla(J).Stranka = cColHesla(J + 1).Stranka
                  cColHesla(J).Login = cColHesla(J + 1).Login
                  cColHesla(J).Password = cColHesla(J + 1).Password
                  cColHesla(J).Udaj1 = cColHesla(J + 1).Udaj1
                  cColHesla(J).Udaj2 = cColHesla(J + 1).Udaj2
                  cColHesla(J).PlatnostDo = cColHesla(J + 1).PlatnostDo

                  cColHesla(J + 1).Typ = Typ
                  cColHesla(J + 1).Popis = Popis
                  cColHesla(J + 1).Stranka = Stranka
                  cColHesla(J + 1).Login = sLogin
                  cColHesla(J + 1).Password = sPassword
                  cColHesla(J + 1).Udaj1 = sExtra1
                  cColHesla(J + 1).Udaj2 = sExtra2
                  cColHesla(J + 1).PlatnostDo = sPlatnost
               End If
            Next
            ' After each full pass, the window handles pending messages so it keeps responding
            ' during a long sort.
            Application.DoEvents()
         Next

      Else        '--- Sestupně

         For L = 1 To cColHesla.Count
            For M = 1 To cColHesla.Count - 1
               ' This branch mirrors the ascending one with the comparison reversed.
               rS = (cColHesla(M).typ < cColHesla(M + 1).typ) And cColHesla(M).typ <> cColHesla(M + 1).typ
               If rS Then
                  Typ = CStr(cColHesla(M).Typ)
                  Popis = CStr(cColHesla(M).Popis)
                  Stranka = CStr(cColHesla(M).Stranka)
                  sLogin = CStr(cColHesla(M).Login)
                  sPassword = CStr(cColHesla(M).Password)
                  sExtra1 = CStr(cColHesla(M).Udaj1)
                  sExtra2 = CStr(cColHesla(M).Udaj2)
                  sPlatnost = CStr(cColHesla(M).PlatnostDo)

                  cColHesla(M).Typ = cColHesla(M + 1).Typ
                  cColHesla(M).Popis = cColHesla(M + 1).Popis
                  cColHesla(M).Stranka = cColHesla(M + 1).Stranka
                  cColHesla(M).Login = cColHesla(M + 1).Login
                  cColHesla(M).Password = cColHesla(M + 1).Password
                  cColHesla(M).Udaj1 = cColHesla(M + 1).Udaj1
                  cColHesla(M).Udaj2 = cColHesla(M + 1).Udaj2
                  cColHesla(M).PlatnostDo = cColHesla(M + 1).PlatnostDo

                  cColHesla(M + 1).Typ = Typ
                  cColHesla(M + 1).Popis = Popis
                  cColHesla(M + 1).Stranka = Stranka
                  cColHesla(M + 1).Login = sLogin
                  cColHesla(M + 1).Password = sPassword
                  cColHesla(M + 1).Udaj1 = sExtra1
                  cColHesla(M + 1).Udaj2 = sExtra2
                  cColHesla(M + 1).PlatnostDo = sPlatnost
               End If
            Next
            Application.DoEvents()
         Next
      End If
   End Sub

   '--- Prezentace náhledu stránky před tiskem
   Private Sub tsmNahled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNahled.Click
      ' Restarts the automatic lock countdown from the configured number of seconds.
      BezpecnostniLimit = Settings.LockSec

      dlgPrintPreview.Document = prnDocument
      NahledTisku()
   End Sub

   '--- Mono's preview leaves its own print controller on the document; printing after a
   '--- preview must go to the printer again.
   Private Sub NahledTisku()
      Dim tisk As PrintController = prnDocument.PrintController
      dlgPrintPreview.ShowDialog()
      prnDocument.PrintController = tisk
   End Sub

   '--- Získání vlastností papíru
   Private Function GetPaperSize(ByVal ps As PageSettings, ByVal pk As PaperKind) As PaperSize
      Dim p As PaperSize

      For Each p In ps.PrinterSettings.PaperSizes
         If p.Kind = pk Then
            Return p
         End If
      Next
      ' A printer with no such size (no Letter) keeps its own size.
      Return ps.PaperSize
   End Function

   '--- Nastavení zdroje papíru
   Private Function GetPaperSource(ByVal ps As PageSettings, ByVal psk As PaperSourceKind) As System.Drawing.Printing.PaperSource
      Dim p As System.Drawing.Printing.PaperSource

      For Each p In ps.PrinterSettings.PaperSources
         If p.Kind = psk Then
            Return p
         End If
      Next
      ' A printer with no such source (Mono never reports a manual feed) keeps its own source.
      Return ps.PaperSource
   End Function

   Private Sub tsmVzhledStranky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVzhledStranky.Click
      BezpecnostniLimit = Settings.LockSec

      Dim ps As PageSettings = prnDocument.DefaultPageSettings

      ps.PaperSize = GetPaperSize(ps, PaperKind.Letter)
      ps.PaperSource = GetPaperSource(ps, PaperSourceKind.ManualFeed)
      ps.Landscape = True
      ps.Margins = New Margins(50, 50, 50, 50)

      dlgPageSetup.AllowMargins = True
      ' The user cannot set margins below the 50 (half an inch) set on the page above.
      dlgPageSetup.MinMargins = New Margins(50, 50, 50, 50)
      dlgPageSetup.AllowOrientation = True
      dlgPageSetup.AllowPaper = True
      dlgPageSetup.AllowPrinter = True
      dlgPageSetup.PageSettings = ps

      If dlgPageSetup.ShowDialog = System.Windows.Forms.DialogResult.OK Then
         ' Only on OK do the chosen settings become the defaults for later previews and printing.
         prnDocument.DefaultPageSettings = dlgPageSetup.PageSettings

         dlgPrintPreview.Document = prnDocument
         NahledTisku()
      End If
   End Sub

   '--- Tisk z nabídky Soubor: dialog tisku a tisk po OK
   Private Sub tsmTisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTisk.Click
      BezpecnostniLimit = Settings.LockSec

      dlgPrint.Document = prnDocument
      If dlgPrint.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
         prnDocument.Print()
      End If
   End Sub

   '--- Tisk jedné strany záznamů
   Private Sub prnDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles prnDocument.PrintPage
      Dim pismo As New Font("Arial", 10)
      Dim tucne As New Font("Arial", 10, FontStyle.Bold)
      ' Laid out in points, which the printer's graphics on Windows and on Mono read alike; the
      ' margins come in hundredths of an inch.
      e.Graphics.PageUnit = GraphicsUnit.Point
      Dim okraje As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
      Dim vyska As Single = pismo.GetHeight(e.Graphics)
      Dim x As Single = okraje.Left

      ' ist is the next record to print (from 1); jst counts the records on this page, and rS is
      ' the height reached on it.
      mPage += 1
      If ist = 0 Then ist = 1
      jst = 0
      rS = okraje.Top

      Do While ist <= cColHesla.Count
         ' A record with its category heading takes at most nine lines; it goes to the next page
         ' when it does not fit, unless the page is still empty.
         If jst > 0 And rS + 9 * vyska > okraje.Bottom Then Exit Do

         If cColHesla(ist).Typ <> Typ Then
            Typ = cColHesla(ist).Typ
            e.Graphics.DrawString("Kategorie: " & Typ, tucne, Brushes.Black, x, rS)
            rS += vyska
         End If
         e.Graphics.DrawString(cColHesla(ist).Popis, tucne, Brushes.Black, x, rS)
         rS += vyska
         For Each radek As String In New String() { _
            "Server/Aplikace pro přihlášení: " & cColHesla(ist).Stranka, _
            "Přihlašovací jméno: " & cColHesla(ist).Login, _
            "Heslo: " & TvorbaHesla(cColHesla(ist).Password), _
            "Poznámka 1: " & cColHesla(ist).Udaj1, _
            "Poznámka 2: " & cColHesla(ist).Udaj2}
            e.Graphics.DrawString(radek, pismo, Brushes.Black, x + 15, rS)
            rS += vyska
         Next
         If cColHesla(ist).PlatnostDo <> 0 Then
            e.Graphics.DrawString("Platnost hesla do: " & Date.FromBinary(cColHesla(ist).PlatnostDo).ToShortDateString(), pismo, Brushes.Black, x + 15, rS)
            rS += vyska
         End If
         rS += vyska

         ist += 1S
         jst += 1S
      Loop

      e.Graphics.DrawString("Strana " & mPage, pismo, Brushes.Black, x, okraje.Bottom + vyska)

      e.HasMorePages = ist <= cColHesla.Count
   End Sub

   '--- Každý náhled a tisk začíná dokument od první strany
   Private Sub prnDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles prnDocument.BeginPrint
      mPage = 0
      ist = 0
      jst = 0
      Typ = Nothing
   End Sub

   Private Sub tsbTisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTisk.Click
      BezpecnostniLimit = Settings.LockSec

      ' This prints at once, with no printer dialog, using the document's current settings.
      prnDocument.Print()
   End Sub

#End Region

End Class
