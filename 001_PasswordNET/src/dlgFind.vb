''' <summary>
''' Searches the records in cColHesla for the text in txtNajit and fills frmHesla.lvwZaznamy on the
''' main form with the matching records. btnNajit_Click walks every record and tests each field
''' whose check box is ticked, either case-sensitively or not. For each hit it builds a list row,
''' coloured red when the password has expired and orange when it expires soon. Both buttons reload
''' BezpecnostniLimit from Settings.LockSec and set the shared flags ZobrazitNajit and
''' ZobrazitNajitClick. The window's Close command is grayed on load, so the dialog can only be left
''' through Cancel, which clears those flags, or through the abort when there are no records.
''' </summary>
Public Class dlgFind
    Private cConNewHeslo As New clsHesla
    Private ReadOnly Property Zaznam() As clsHesla
        Get
            Return cConNewHeslo
        End Get
    End Property

    Private Sub dlgFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Grays SC_CLOSE in the window's system menu, so the title-bar close box cannot shut the
        ' dialog without going through Cancel_Button_Click and its flag resets.
        EnableMenuItem(GetSystemMenu(Me.Handle, 0), SC_CLOSE, MF_GRAYED)
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Reloads BezpecnostniLimit from Settings.LockSec, the same first step btnNajit_Click
        ' takes.
        BezpecnostniLimit = Settings.LockSec
        ZobrazitNajit = False
        ZobrazitNajitClick = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Public Sub btnNajit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNajit.Click
        BezpecnostniLimit = Settings.LockSec
        Dim strKodNahrazky As String
        If cColHesla.Count > 0 Then
            If Len(txtNajit.Text) <> 0 Then
                ' When no field box is ticked, the description field is ticked so that the search
                ' still covers one field, and the user can see the box checked.
                If chkPopis.Checked = False And chkKategorie.Checked = False And chkStranka.Checked = False And chkLogin.Checked = False And chkPassword.Checked = False And chkUdaj1.Checked = False And chkUdaj2.Checked = False Then
                    chkPopis.Checked = True
                End If
                ZobrazitNajitClick = True
                ' The button waits for this search to end: DoEvents below would let it start another.
                btnNajit.Enabled = False
                ' The main list is emptied first, so it ends up holding only this search's
                ' results.
                frmHesla.lvwZaznamy.Items.Clear()
OpakovatGenerovaniNahrazky:
                ' Rnd() returns a value in [0,1), so Rnd()*10 is rounded by Chr to a character
                ' code from 0 to 10, giving a one-character marker that is used to detect matches.
                strKodNahrazky = Chr(Rnd() * 10)
                ' If the search text were exactly the marker, Replace would leave every field
                ' unchanged and nothing could match, so a new marker is drawn.
                If strKodNahrazky = txtNajit.Text Then
                    GoTo OpakovatGenerovaniNahrazky
                End If
                ' The single As Object gives all seven variables that type, and each field is read
                ' once per record and then compared through ToString.
                Dim cPopis, cTyp, cStranka, cLogin, cPassword, cUdaj1, cUdaj2 As Object
                ' Collection indexes run from 1, and the Int16 counter limits the loop to 32767
                ' records.
                For Index As Int16 = 1 To cColHesla.Count
                    cPopis = cColHesla(Index).popis
                    cTyp = cColHesla(Index).typ
                    cStranka = cColHesla(Index).stranka
                    cLogin = cColHesla(Index).login
                    cPassword = cColHesla(Index).password
                    cUdaj1 = cColHesla(Index).udaj1
                    cUdaj2 = cColHesla(Index).udaj2
                    ' Case-sensitive test: Replace swaps each occurrence of the search text for
                    ' the marker, so the result differs from the field only if the text occurs in
                    ' it, and the first ticked field that matches jumps to ZaznamNalezen.
                    If chkVelikostPisma.Checked Then
                        If chkPopis.Checked Then
                            If cPopis.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cPopis.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkKategorie.Checked Then
                            If cTyp.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cTyp.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkStranka.Checked Then
                            If cStranka.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cStranka.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkLogin.Checked Then
                            If cLogin.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cLogin.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkPassword.Checked Then
                            If cPassword.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cPassword.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkUdaj1.Checked Then
                            If cUdaj1.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cUdaj1.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkUdaj2.Checked Then
                            If cUdaj2.ToString.Replace(txtNajit.Text, strKodNahrazky) <> cUdaj2.ToString Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                    Else
                        ' Case-insensitive test: both sides are upper-cased first, so searching
                        ' "ma" in "Mail" compares "MAIL" with the marker followed by "IL" and
                        ' counts as a match.
                        If chkPopis.Checked Then
                            If cPopis.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cPopis.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkKategorie.Checked Then
                            If cTyp.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cTyp.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkStranka.Checked Then
                            If cStranka.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cStranka.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkLogin.Checked Then
                            If cLogin.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cLogin.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkPassword.Checked Then
                            If cPassword.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cPassword.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkUdaj1.Checked Then
                            If cUdaj1.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cUdaj1.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                        If chkUdaj2.Checked Then
                            If cUdaj2.ToString.ToUpper.Replace(txtNajit.Text.ToUpper, strKodNahrazky) <> cUdaj2.ToString.ToUpper Then
                                GoTo ZaznamNalezen
                            End If
                        End If
                    End If
                    ' Reached only when no ticked field matched, and it skips both the row
                    ' building and DoEvents.
                    GoTo ZaznamNeNalezen
ZaznamNalezen:
                    Dim lvwPolozky As System.Windows.Forms.ListViewItem
                    ' If an exception is thrown before the row is added to the list, that record
                    ' is left out and the loop moves on to the next record.
                    Try
                        lvwPolozky = New System.Windows.Forms.ListViewItem(cColHesla(Index).popis.ToString)
                        lvwPolozky.ImageIndex = 0
                        Try
                            lvwPolozky.Tag = cColHesla(Index).ID
                            lvwPolozky.SubItems.Add(cStranka)
                            lvwPolozky.SubItems.Add(cLogin)
                            ' The password column shows what TvorbaHesla returns for the stored
                            ' password, not the raw field.
                            lvwPolozky.SubItems.Add(TvorbaHesla(cPassword))
                            lvwPolozky.SubItems.Add(cUdaj1)
                            lvwPolozky.SubItems.Add(cUdaj2)
                            ' A stored value of 0 means the record has no expiry, so the date
                            ' column is left blank.
                            If cColHesla(Index).platnostdo = 0 Then
                                lvwPolozky.SubItems.Add("")
                            Else
                                lvwPolozky.SubItems.Add(Date.FromBinary(cColHesla(Index).platnostdo))
                            End If
                            If cColHesla(Index).PlatnostDo <> 0 Then
                                Dim dtmExpirace As Date = Date.FromBinary(cColHesla(Index).PlatnostDo)
                                ' Expired passwords, with the expiry date on or before today, are
                                ' coloured red.
                                If dtmExpirace <= Date.Now.Date Then
                                    frmHesla.lvwZaznamy.Items.Add(lvwPolozky).BackColor = System.Drawing.Color.Red
                                Else
                                    If Settings.ShowPasswordExpirationDay > 0 Then
                                        ' The warning window is shifted back by the setting, so
                                        ' with an expiry on the 10th and 3 days set, the row turns
                                        ' orange from the 7th onward.
                                        dtmExpirace = dtmExpirace.AddDays(-Settings.ShowPasswordExpirationDay)
                                        If dtmExpirace <= Date.Now.Date Then
                                            frmHesla.lvwZaznamy.Items.Add(lvwPolozky).BackColor = System.Drawing.Color.Orange
                                        Else
                                            frmHesla.lvwZaznamy.Items.Add(lvwPolozky)
                                        End If
                                    Else
                                        frmHesla.lvwZaznamy.Items.Add(lvwPolozky)
                                    End If
                                End If
                            Else
                                frmHesla.lvwZaznamy.Items.Add(lvwPolozky)
                            End If
                        Catch eCC As Exception
                        End Try
                    Catch eAHeslo As Exception
                    End Try
                    ' Lets the main form repaint while rows are added, and it runs only after a
                    ' hit.
                    Application.DoEvents()
ZaznamNeNalezen:
                Next
                ' The button is turned back on only after the loop over all records has finished.
                btnNajit.Enabled = True
            Else
                ' With empty search text the dialog stays open, so the user can type something.
                MessageBox.Show("Hledaný text nemůže mít nulovou délku." & vbCrLf & "Zadejte hledaný text.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Nelze prohledávat prázdný soubor.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' With no records there is nothing to search, so the dialog closes and returns Abort
            ' instead of Cancel.
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub
End Class
