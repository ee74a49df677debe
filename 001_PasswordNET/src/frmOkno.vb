''' <summary>
''' A floating companion window to frmHesla: it copies that form's category tree and record list,
''' shows the chosen record's login and password, and puts the login on the clipboard. Each user
''' action resets BezpecnostniLimit to Settings.LockSec. Record selection sets the shared Polozka,
''' trvFullPath, LoginPassword and Tick and turns on frmHesla.tmrSend. The window snaps to screen
''' edges within 25 pixels and saves its bounds as "left top width height" in
''' Settings.FloatingWindowPos, which the Shown handler reads back. tmrOpacity fades the window in
''' under the pointer and out to the saved percentage, and hides it while it is docked to an edge
''' until the pointer comes within 5 pixels of that edge.
''' </summary>
Public Class frmOkno
    ''' <summary>
    ''' True when the window is expanded to 293 pixels high and false when it is collapsed to 110.
    ''' btnZaznamy_Click and frmOkno_Resize both keep it in step with the button image.
    ''' </summary>
    Private OknoRozbalene As Boolean = False
    ''' <summary>
    ''' Set true by the form's own MouseMove and false when the pointer enters cboHodnoty.
    ''' tmrOpacity_Tick fades or hides the window for an outside pointer only while this is true.
    ''' </summary>
    Private MysMimoOkno As Boolean

#Region " Práce s oknem "

    Private Sub trvKategorie_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
        Handles trvKategorie.AfterSelect
        ' trvAktivni is a shared guard: while it is 1, any AfterSelect raised during the calls
        ' below skips the body, so the work does not run again inside itself.
        If trvAktivni = 0 Then
            trvAktivni = 1
            BezpecnostniLimit = Settings.LockSec                                  ' Vynulovaní pro opětovnou kontrolu neaktivity programu
            ZobrazitZPredVyprsenim = False                                        ' Nastavení na false aby se označilo že nevypršel 
            ZobrazitNajitClick = False

            ' cboHodnoty_SelectedIndexChanged matches records by comparing their typ with this
            ' path, so it must be set before the record list is refreshed.
            trvFullPath = e.Node.FullPath

            AktualizaceHodnotyfrmHeslafrmOkno(False)
            ExpandKategorie(trvKategorie.Nodes, 0, trvKategorie, frmHesla.trvKategorie)

            ' Cleared only after both updates, so the guard covers their whole span.
            trvAktivni = 0
        End If
    End Sub

    Private Sub cboHodnoty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboHodnoty.SelectedIndexChanged
        BezpecnostniLimit = Settings.LockSec                  ' Vynulování kvůli kontrole neaktivity programu

        ' cboHodnoty and cboID are parallel lists filled in the same order in frmOkno_Load, so one
        ' index gives both the description and its record ID.
        Dim vHodnotaSeznamu As String = cboHodnoty.Items(cboHodnoty.SelectedIndex)
        Dim vIDSeznamu As String = Me.cboID.Items(cboHodnoty.SelectedIndex)

        ' A linear scan from 1 to Count; the Short counter caps it at 32767 records. A record must
        ' match description, category path and ID all at once, since the same description can
        ' appear in several categories, and Exit For keeps the first match.
        For x As Short = 1 To cColHesla.Count
            If (cColHesla.Item(x).popis = vHodnotaSeznamu) And _
                (cColHesla.Item(x).typ = trvFullPath) And _
                (cColHesla.Item(x).ID = vIDSeznamu) Then

                frmHesla.grbHodnoty.Text = cColHesla.Item(x).popis
                frmHesla.lblStranka.Text = cColHesla.Item(x).stranka
                frmHesla.lblLogin.Text = cColHesla.Item(x).login
                frmHesla.lblPassword.Text = TvorbaHesla(cColHesla.Item(x).password)
                frmHesla.lblUdaj1.Text = cColHesla.Item(x).udaj1
                frmHesla.lblUdaj2.Text = cColHesla.Item(x).udaj2

                ' A platnostdo of 0 means no expiry and shows as an empty label. Any other value
                ' is a binary-encoded Date, rebuilt with Date.FromBinary and shown through VB's
                ' implicit conversion to text.
                If cColHesla.Item(x).platnostdo = 0 Then
                    frmHesla.lblPlatnostDO.Text = ""
                Else
                    frmHesla.lblPlatnostDO.Text = Date.FromBinary(cColHesla.Item(x).platnostdo)
                End If

                Me.Text = cColHesla.Item(x).popis
                Me.lblLogin.Text = cColHesla.Item(x).login
                Me.lblPassword.Text = TvorbaHesla(cColHesla.Item(x).password)
                lblUdaj1.Text = cColHesla.Item(x).udaj1
                lblUdaj2.Text = cColHesla.Item(x).udaj2
                ' Polozka holds the matched index into cColHesla. The other handlers treat 0 as no
                ' record selected.
                Polozka = x

                ' Clipboard.SetText throws when another process holds the clipboard. Success
                ' reports SchrankaStav(1) and failure SchrankaStav(5), and the send timer below is
                ' still started either way.
                Try
                    Clipboard.SetText(cColHesla.Item(Polozka).login, TextDataFormat.Text)
                    SchrankaStav(1)
                Catch ex As Exception
                    SchrankaStav(5)
                End Try

                ' Records the time in Tick and turns on frmHesla.tmrSend, which works from this
                ' shared state.
                LoginPassword = 1            ' Nastavení textbox na login
                Tick = Date.Now()
                frmHesla.tmrSend.Enabled = True

                Exit For
            End If
        Next
    End Sub

    Private Sub btnPrejit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrejit.Click
        BezpecnostniLimit = Settings.LockSec

        ' Needs both loaded records and a selected one. And is not short-circuiting here, so both
        ' tests are always evaluated.
        If (cColHesla.Count > 0) And Polozka <> 0 Then
            Try
                ' The page is opened first. If that throws, the login is not copied, the timer
                ' stays off and SchrankaStav(5) is reported.
                OtevritAdresu(cColHesla.Item(Polozka).stranka)
                Clipboard.SetText(cColHesla.Item(Polozka).login, TextDataFormat.Text)
                SchrankaStav(1)

                LoginPassword = 1            ' Nastavení textbox na login
                Tick = Date.Now()
                frmHesla.tmrSend.Enabled = True
            Catch ex As Exception
                SchrankaStav(5)
            End Try
        End If
    End Sub

    Private Sub lblUdaj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUdaj1.Click
        BezpecnostniLimit = Settings.LockSec
        If (cColHesla.Count > 0) And Polozka <> 0 Then
            Try
                ' Uses the label's shown text as the address. Any failure is swallowed, so a click
                ' on non-address text does nothing.
                OtevritAdresu(lblUdaj1.Text)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub lblUdaj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUdaj2.Click
        BezpecnostniLimit = Settings.LockSec
        If (cColHesla.Count > 0) And Polozka <> 0 Then
            Try
                OtevritAdresu(lblUdaj2.Text)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnZaznamy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZaznamy.Click
        BezpecnostniLimit = Settings.LockSec
        ' Flips between the collapsed height of 110 and the expanded height of 293. AnimaceOkna
        ' gets the two heights in the opposite order for each direction.
        If OknoRozbalene = False Then
            OknoRozbalene = True
            btnZaznamy.Image = My.Resources.imgR
            AnimaceOkna(Me, 110, 293)
        Else
            OknoRozbalene = False
            btnZaznamy.Image = My.Resources.imgS
            AnimaceOkna(Me, 293, 110)
        End If
    End Sub

    Private Sub lblPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblPassword.MouseDown
        BezpecnostniLimit = Settings.LockSec
        Try
            ' Drags the stored password value, not the TvorbaHesla text shown on the label. Any
            ' failure while reading the record or starting the drag is swallowed.
            lblPassword.DoDragDrop(cColHesla.Item(Polozka).password, DragDropEffects.Copy Or DragDropEffects.Move)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles lblLogin.MouseDown
        BezpecnostniLimit = Settings.LockSec
        ' Login drags use the label text and are skipped when no record is selected.
        If Not Polozka = 0 Then lblLogin.DoDragDrop(lblLogin.Text, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    Private Sub frmOkno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        tmrOpacity.Enabled = True
        AktualizaceKategoriefrmHeslafrmOkno()
        ' Copies frmHesla's list into the two parallel combos: item Text goes to cboHodnoty and
        ' Tag goes to cboID.
        For x As Short = 0 To frmHesla.lvwZaznamy.Items.Count - 1
            Me.cboHodnoty.Items.Add(frmHesla.lvwZaznamy.Items(x).Text)
            Me.cboID.Items.Add(frmHesla.lvwZaznamy.Items(x).Tag)
        Next
        ' Setting cboHodnoty.SelectedIndex raises its SelectedIndexChanged, which loads the record
        ' and copies the login. With nothing selected in lvwZaznamy, SelectedItems(0) throws and
        ' the window opens with no selection.
        Try
            Me.trvKategorie.SelectedNode = frmHesla.trvKategorie.SelectedNode
            Me.cboHodnoty.SelectedIndex = frmHesla.lvwZaznamy.SelectedItems(0).Index
            Me.cboID.SelectedIndex = frmHesla.lvwZaznamy.SelectedItems(0).Index
        Catch ex As Exception

        End Try

        ' Checks the menu item that matches the saved percentage. A value other than 0, 20, 40,
        ' 60, 80 or 100 leaves every item unchecked.
        If Settings.FloatingWindowOpacity = 0 Then
            tsm0.Checked = True
            tsm20.Checked = False
            tsm40.Checked = False
            tsm60.Checked = False
            tsm80.Checked = False
            tsm100.Checked = False
        ElseIf Settings.FloatingWindowOpacity = 20 Then
            tsm0.Checked = False
            tsm20.Checked = True
            tsm40.Checked = False
            tsm60.Checked = False
            tsm80.Checked = False
            tsm100.Checked = False
        ElseIf Settings.FloatingWindowOpacity = 40 Then
            tsm0.Checked = False
            tsm20.Checked = False
            tsm40.Checked = True
            tsm60.Checked = False
            tsm80.Checked = False
            tsm100.Checked = False
        ElseIf Settings.FloatingWindowOpacity = 60 Then
            tsm0.Checked = False
            tsm20.Checked = False
            tsm40.Checked = False
            tsm60.Checked = True
            tsm80.Checked = False
            tsm100.Checked = False
        ElseIf Settings.FloatingWindowOpacity = 80 Then
            tsm0.Checked = False
            tsm20.Checked = False
            tsm40.Checked = False
            tsm60.Checked = False
            tsm80.Checked = True
            tsm100.Checked = False
        ElseIf Settings.FloatingWindowOpacity = 100 Then
            tsm0.Checked = False
            tsm20.Checked = False
            tsm40.Checked = False
            tsm60.Checked = False
            tsm80.Checked = False
            tsm100.Checked = True
        End If

    End Sub

    Private Sub frmOkno_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Expects four space-separated numbers as written by Move, Resize and Disposed, e.g. "100
        ' 50 300 110". A missing or non-numeric part throws, which stops the remaining assignments
        ' but keeps those already made.
        Dim bodky = Split(Settings.FloatingWindowPos, " ")

        Try
            Me.Left = bodky(0)
            Me.Top = bodky(1)
            Me.Width = bodky(2)
            Me.Height = bodky(3)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmOkno_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' While OknoShow is true, snapping and saving are skipped. Example with a working area
        ' 1920 wide and a window 300 wide: at Left 1600 the right edge is 1900, which is at least
        ' 1895, so Left snaps to 1620.
        If OknoShow = False Then
            If Me.Left <= 25 Then Me.Left = 0
            If Me.Top <= 25 Then Me.Top = 0
            If (Me.Left + Me.Width) >= (Screen.PrimaryScreen.WorkingArea.Width - 25) Then
                Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            End If
            If (Me.Top + Me.Height) >= (Screen.PrimaryScreen.WorkingArea.Height - 25) Then
                Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
            End If
            Settings.FloatingWindowPos = Me.Left & " " & Me.Top & " " & Me.Width & " " & Me.Height
        End If
    End Sub

    Private Sub frmOkno_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If OknoShow = False Then Settings.FloatingWindowPos = Me.Left & " " & Me.Top & " " & Me.Width & " " & Me.Height
        ' Exactly 110 counts as collapsed, and 293 or more is clamped to 293 and counts as
        ' expanded. Heights in between leave OknoRozbalene alone, so a resize partway through a
        ' change of height does not flip the state.
        If Me.Height = 110 Then
            OknoRozbalene = False
            Me.Height = 110
            btnZaznamy.Image = My.Resources.imgS
        ElseIf Me.Height >= 293 Then
            OknoRozbalene = True
            Me.Height = 293
            btnZaznamy.Image = My.Resources.imgR
        End If
        ' A window within 50 pixels of the working-area width is stretched to the full width.
        If Me.Width + 50 >= Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        End If
    End Sub

    Private Sub frmOkno_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmrOpacity.Enabled = False
        frmHesla.tsmZobrazitPlujiciOkno.Checked = False
        frmHesla.tsmNotifyIconZobrazitPlujiciOkno.Checked = False
        Settings.ShowFloatingWindow = 0
        ' Saves the final bounds whatever OknoShow is, so the next Shown restores them.
        Settings.FloatingWindowPos = Me.Left & " " & Me.Top & " " & Me.Width & " " & Me.Height
    End Sub

    Private Sub tmrOpacity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOpacity.Tick
        ' MousePosition is in screen coordinates, the same space as Left and Top, so the two can
        ' be compared directly.
        Dim MysGlobal As System.Drawing.Point = MousePosition

        ' The four edge checks re-show a docked window: it must touch that edge, the pointer must
        ' be within 5 pixels of the edge, and the pointer must lie inside the window's span along
        ' it.
        If (Me.Left = 0) And (MysGlobal.X <= 5) And (MysGlobal.Y >= Me.Top) And (MysGlobal.Y <= (Me.Top + Me.Height)) Then
            Me.Visible = True
        End If
        If (Me.Top = 0) And (MysGlobal.Y <= 5) And (MysGlobal.X >= Me.Left) And (MysGlobal.X <= (Me.Left + Me.Width)) Then
            Me.Visible = True
        End If
        If ((Me.Left + Me.Width) = Screen.PrimaryScreen.WorkingArea.Width) And (MysGlobal.X >= (Screen.PrimaryScreen.WorkingArea.Width - 5)) And (MysGlobal.Y >= Me.Top) And (MysGlobal.Y <= (Me.Top + Me.Height)) Then
            Me.Visible = True
        End If
        If ((Me.Top + Me.Height) = Screen.PrimaryScreen.WorkingArea.Height) And (MysGlobal.Y >= (Screen.PrimaryScreen.WorkingArea.Height - 5)) And (MysGlobal.X >= Me.Left) And (MysGlobal.X <= (Me.Left + Me.Width)) Then
            Me.Visible = True
        End If

        ' Pointer inside: a hidden window that is not docked is shown, and opacity rises 0.025 per
        ' tick until it reaches 1, e.g. from 0.4 to 1 in 24 ticks.
        If (MysGlobal.X >= Me.Left) And (MysGlobal.Y >= Me.Top) And (MysGlobal.X <= (Me.Left + Me.Width)) And (MysGlobal.Y <= (Me.Top + Me.Height)) Then
            If (Me.Visible = False) And (Me.Left <> 0) And (Me.Top <> 0) And ((Me.Left + Me.Width) <> Screen.PrimaryScreen.WorkingArea.Width) And ((Me.Top + Me.Height) <> Screen.PrimaryScreen.WorkingArea.Height) Then Me.Visible = True
            If Not Me.Opacity >= 1.0# Then Me.Opacity += 0.025
        ElseIf MysMimoOkno = True Then
            If (Me.Left = 0) Or (Me.Top = 0) Or ((Me.Left + Me.Width) = Screen.PrimaryScreen.WorkingArea.Width) Or ((Me.Top + Me.Height) = Screen.PrimaryScreen.WorkingArea.Height) Then
                Me.Visible = False
            ElseIf Me.Opacity > (Settings.FloatingWindowOpacity / 100) Then
                Me.Opacity -= 0.025
            End If
        End If

        ' Snapping runs again on every tick regardless of OknoShow, which keeps the docked tests
        ' above exact.
        If Me.Left <= 25 Then Me.Left = 0
        If Me.Top <= 25 Then Me.Top = 0
        If (Me.Left + Me.Width) >= (Screen.PrimaryScreen.WorkingArea.Width - 25) Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        End If
        If (Me.Top + Me.Height) >= (Screen.PrimaryScreen.WorkingArea.Height - 25) Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If
    End Sub

    Private Sub frmOkno_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation jumps straight to full opacity. The timer fades it out again later.
        Me.Opacity = 1
    End Sub

    Private Sub cboKategorie_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        MysMimoOkno = False
    End Sub

    ''' <summary>
    ''' While this flag is false, tmrOpacity_Tick neither fades nor hides the window until the
    ''' pointer moves over the form's own surface again.
    ''' </summary>
    Private Sub cboHodnoty_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHodnoty.MouseEnter
        MysMimoOkno = False
    End Sub

    Private Sub frmOkno_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        MysMimoOkno = True
    End Sub

#Region " Analyzator adresy "

    Private Sub lblAnalyzator_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblAnalyzator.DragDrop
        lblAnalyzator.Text = e.Data.GetData(DataFormats.Text).ToString

        If Not lblAnalyzator.Text.StartsWith("http://") And Not lblAnalyzator.Text.StartsWith("https://") Then
            lblAnalyzator.Text = lblAnalyzator.Text.Insert(0, "http://")
        End If

        AnalyzovaniAdresy(lblAnalyzator.Text)
    End Sub

    Private Sub lblAnalyzator_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblAnalyzator.DragEnter
        ' Only text drops are accepted, and only as a copy.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each opacity item stores its percentage and leaves only itself checked. tmrOpacity_Tick
    ''' reads the new value on its next fade.
    ''' </summary>
    Private Sub tsm0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm0.Click
        Settings.FloatingWindowOpacity = 0
        tsm0.Checked = True
        tsm20.Checked = False
        tsm40.Checked = False
        tsm60.Checked = False
        tsm80.Checked = False
        tsm100.Checked = False
    End Sub

    Private Sub tsm20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm20.Click
        Settings.FloatingWindowOpacity = 20
        tsm0.Checked = False
        tsm20.Checked = True
        tsm40.Checked = False
        tsm60.Checked = False
        tsm80.Checked = False
        tsm100.Checked = False
    End Sub

    Private Sub tsm40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm40.Click
        Settings.FloatingWindowOpacity = 40
        tsm0.Checked = False
        tsm20.Checked = False
        tsm40.Checked = True
        tsm60.Checked = False
        tsm80.Checked = False
        tsm100.Checked = False
    End Sub

    Private Sub tsm60_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm60.Click
        Settings.FloatingWindowOpacity = 60
        tsm0.Checked = False
        tsm20.Checked = False
        tsm40.Checked = False
        tsm60.Checked = True
        tsm80.Checked = False
        tsm100.Checked = False
    End Sub

    Private Sub tsm80_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm80.Click
        Settings.FloatingWindowOpacity = 80
        tsm0.Checked = False
        tsm20.Checked = False
        tsm40.Checked = False
        tsm60.Checked = False
        tsm80.Checked = True
        tsm100.Checked = False
    End Sub

    Private Sub tsm100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsm100.Click
        Settings.FloatingWindowOpacity = 100
        tsm0.Checked = False
        tsm20.Checked = False
        tsm40.Checked = False
        tsm60.Checked = False
        tsm80.Checked = False
        tsm100.Checked = True
    End Sub

#End Region

End Class
