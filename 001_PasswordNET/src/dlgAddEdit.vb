' A dialog that collects one record (category, description, page, login, password, two extra
' fields and an optional expiry date), either blank in add mode or loaded from cColHesla(Polozka)
' in edit mode, depending on the shared AddEdit value of 1 or 2. The category tree, the date
' picker and the password generator feed the text fields. Field checks run through a single
' ErrorProvider, whose stored messages decide whether OK may proceed. Only a successful OK fills
' cConNewHeslo and closes with DialogResult.OK; callers read the result through Zaznam afterwards.
' Most user actions also reset BezpecnostniLimit from Settings.LockSec.
Option Explicit On

Public Class dlgAddEdit
    'Deklarace nového objektu pro údaje
    Private cConNewHeslo As New clsHesla
    'Vložení standartních znaků k dvíhnutí bezpečnosti hesel.
    Private Const UCAZ As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ" 'Velká abeceda
    Private Const LCAZ As String = "abcdefghijklmnopqrstuvwxyz" 'Malá abeceda
    Private Const S09 As String = "0123456789" 'Čísla 0-9
    Private Const SYM As String = "`~!@#$%^&*()_+-={}|[]\:"";'<>?,./" 'Symboly

    ''' <summary>
    ''' Tracks whether the generator panel is open, so that btnTvorbaHesla alternates between
    ''' expanding and collapsing the form.
    ''' </summary>
    Private OknoRozbalene As Boolean = False
    ''' <summary>
    ''' Returns the same object on every read, so the values are those written by the last
    ''' successful OK.
    ''' </summary>
    Public ReadOnly Property Zaznam() As clsHesla
        Get
            Return cConNewHeslo
        End Get
    End Property
    ''' <summary>
    ''' Len returns an Integer used as a Boolean here: any non-zero length counts as True, and an
    ''' empty box shows the error instead.
    ''' </summary>
    Private Sub btnPridatTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPridatTyp.Click
        BezpecnostniLimit = Settings.LockSec
        If Len(txtNovyTyp.Text) Then 'Nové kategorii je zadaný název
            ExpandKategoriefrmAddEdit(txtNovyTyp.Text, Me)
            txtKategorie.Text = txtNovyTyp.Text
            trvKategorie.ExpandAll()
        Else 'Není zadaný název
            MessageBox.Show("Nevyplnili jste název kategorie." & vbCrLf & vbCrLf & _
                            "Vyplňte název kategorie.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' FullPath joins the ancestor node texts with the tree's PathSeparator. Both boxes receive it,
    ''' so a later add builds on the selected category.
    ''' </summary>
    Private Sub trvKategorie_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvKategorie.AfterSelect
        txtKategorie.Text = trvKategorie.SelectedNode.FullPath
        txtNovyTyp.Text = trvKategorie.SelectedNode.FullPath
    End Sub
    ''' <summary>
    ''' Opens a naming dialog pre-filled with the selected node's path, so that a new category can
    ''' be typed as a sub-path of it.
    ''' </summary>
    Private Sub PřidatKategoriiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřidatKategoriiToolStripMenuItem.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgNovaKategorie As New dlgPridatPrejmenovat
        dlgNovaKategorie.Owner = Me
        dlgNovaKategorie.Text = "Přidání kategorie"
        dlgNovaKategorie.lblTyp.Text = "Zadejte název pro novou kategorii"
        ' With no node selected SelectedNode is Nothing and FullPath throws, so the dialog starts
        ' with an empty text instead.
        Try
            dlgNovaKategorie.txtKategorie.Text = trvKategorie.SelectedNode.FullPath
        Catch ex As Exception
            dlgNovaKategorie.txtKategorie.Text = ""
        End Try
        dlgNovaKategorie.ShowDialog()
        ' The new path is applied only on OK with a non-empty name; any other result just closes
        ' the helper dialog.
        If dlgNovaKategorie.DialogResult = Windows.Forms.DialogResult.OK Then
            If Len(dlgNovaKategorie.txtKategorie.Text) Then 'Nové kategorii je zadaný název
                ExpandKategoriefrmAddEdit(dlgNovaKategorie.txtKategorie.Text, Me)
                txtKategorie.Text = dlgNovaKategorie.txtKategorie.Text
                txtNovyTyp.Text = dlgNovaKategorie.txtKategorie.Text
                trvKategorie.ExpandAll()
            Else
                MessageBox.Show("Nevyplnili jste název kategorie.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        dlgNovaKategorie.Close()
    End Sub
    ''' <summary>
    ''' WinForms does not move the selection on a right-click, so the node under the cursor is
    ''' selected by hand. A context-menu add then starts from the node that was clicked.
    ''' </summary>
    Private Sub trvKategorie_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvKategorie.NodeMouseClick
        Dim clickedNode As TreeNode
        'Ověří co je pod označeným bodem a pokud to jsou kategorie, zvýrazní ho
        With Me.trvKategorie
            clickedNode = .GetNodeAt(.PointToClient(Control.MousePosition))
            If clickedNode IsNot Nothing Then
                .SelectedNode = clickedNode
            End If
        End With

    End Sub
    ''' <summary>
    ''' Checking the box validates at once so that an invalid date is marked immediately. Unchecking
    ''' clears the mark, because the OK check would otherwise still find the old error on the
    ''' picker.
    ''' </summary>
    Private Sub chbOmezenaPlatnost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbOmezenaPlatnost.CheckedChanged
        If chbOmezenaPlatnost.Checked Then
            Call dtpPlatnostDo_Validating(sender, New System.ComponentModel.CancelEventArgs())
            dtpPlatnostDo.Enabled = True
        Else
            ErrorProvider.SetError(dtpPlatnostDo, Nothing)
            dtpPlatnostDo.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A getFileX result equal to the "&lt;NULL&gt;" marker leaves the field unchanged; any other
    ''' string replaces the whole text. The two handlers below follow the same rule.
    ''' </summary>
    Private Sub btnProchazetStranka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProchazetStranka.Click
        BezpecnostniLimit = Settings.LockSec
        Dim sHodnota As String = getFileX()
        If sHodnota <> "<NULL>" Then
            txtStranka.Text = sHodnota
        End If
    End Sub
    Private Sub btnProchazetUdaj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProchazetUdaj1.Click
        BezpecnostniLimit = Settings.LockSec
        Dim sHodnota As String = getFileX()
        If sHodnota <> "<NULL>" Then
            txtUdaj1.Text = sHodnota
        End If
    End Sub
    Private Sub btnProchazetUdaj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProchazetUdaj2.Click
        BezpecnostniLimit = Settings.LockSec
        Dim sHodnota As String = getFileX()
        If sHodnota <> "<NULL>" Then
            txtUdaj2.Text = sHodnota
        End If
    End Sub
    Private Sub btnTvorbaHesla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTvorbaHesla.Click
        BezpecnostniLimit = Settings.LockSec
        ' The expand call passes 306 then 437 and the collapse call passes them in reverse. The
        ' group becomes visible only after expanding and is hidden before collapsing.
        If OknoRozbalene = False Then
            OknoRozbalene = True
            btnTvorbaHesla.Image = My.Resources.imgR
            AnimaceOkna(Me, 306, 437)
            grpTvorbaHesla.Visible = True
        Else
            OknoRozbalene = False
            grpTvorbaHesla.Visible = False
            btnTvorbaHesla.Image = My.Resources.imgS
            AnimaceOkna(Me, 437, 306)
        End If
    End Sub
    ''' <summary>
    ''' These checks only set or clear an ErrorProvider message and never set e.Cancel, so focus may
    ''' still leave an empty field. OK_Button_Click blocks saving by reading the messages back.
    ''' </summary>
    Private Sub txtKategorie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtKategorie.Validating
        If Len(txtKategorie.Text) = 0 Then
            ErrorProvider.SetError(txtKategorie, "Položka musí být vyplněna.")
        Else
            ErrorProvider.SetError(txtKategorie, Nothing)
        End If
    End Sub
    Private Sub txtPopis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPopis.Validating
        If Len(txtPopis.Text) = 0 Then
            ErrorProvider.SetError(txtPopis, "Položka musí být vyplněna.")
        Else
            ErrorProvider.SetError(txtPopis, Nothing)
        End If
    End Sub
    Private Sub txtLogin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLogin.Validating
        If Len(txtLogin.Text) = 0 Then
            ErrorProvider.SetError(txtLogin, "Položka musí být vyplněna.")
        Else
            ErrorProvider.SetError(txtLogin, Nothing)
        End If
    End Sub
    Private Sub txtPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        ' The text is read from the inner txtPassword1 box, while the error is attached to the
        ' outer txtPassword control that OK_Button_Click inspects.
        If Len(txtPassword.txtPassword1.Text) = 0 Then
            ErrorProvider.SetError(txtPassword, "Položka musí být vyplněna.")
        Else
            ErrorProvider.SetError(txtPassword, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The date must be strictly later than today: today's date fails and tomorrow passes. The time
    ''' part is compared too, since Date.Now.Date is midnight.
    ''' </summary>
    Private Sub dtpPlatnostDo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpPlatnostDo.Validating
        If CDate(dtpPlatnostDo.Text) <= Date.Now.Date Then
            ErrorProvider.SetError(dtpPlatnostDo, "Zadané datum musí být od " & Date.Now.Date & ".")
        Else
            ErrorProvider.SetError(dtpPlatnostDo, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' A drop replaces the whole field rather than inserting at the caret; DragEnter below admits
    ''' only text data.
    ''' </summary>
    Private Sub txtPopis_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtPopis.DragDrop
        Me.txtPopis.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    Private Sub txtStranka_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtStranka.DragDrop
        Me.txtStranka.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    Private Sub txtLogin_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLogin.DragDrop
        Me.txtLogin.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    Private Sub txtPassword_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Me.txtPassword.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    Private Sub txtUdaj1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtUdaj1.DragDrop
        Me.txtUdaj1.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    Private Sub txtUdaj2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtUdaj2.DragDrop
        Me.txtUdaj2.Text = e.Data.GetData(DataFormats.Text).ToString
    End Sub
    ''' <summary>
    ''' Only text data gives the Copy effect. Without it the cursor shows no-drop and DragDrop is
    ''' not raised for that field.
    ''' </summary>
    Private Sub txtPopis_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtPopis.DragEnter
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Private Sub txtStranka_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtStranka.DragEnter
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub txtLogin_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLogin.DragEnter
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub txtPassword_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub txtUdaj1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtUdaj1.DragEnter
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub txtUdaj2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtUdaj2.DragEnter
        ' Determine whether string data exists in the drop data. If so, then
        ' determine whether it can be copied to the text box, and set the
        ' Effect property accordingly.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Any left press starts a drag of the whole field text, so dragging one field onto another
    ''' copies its value across.
    ''' </summary>
    Private Sub txtPopis_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPopis.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.txtPopis.DoDragDrop(Me.txtPopis.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub txtStranka_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtStranka.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.txtStranka.DoDragDrop(Me.txtStranka.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub txtLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLogin.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.txtLogin.DoDragDrop(Me.txtLogin.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub txtPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Me.txtPassword.DoDragDrop(Me.txtPassword.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub txtUdaj1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUdaj1.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.txtUdaj1.DoDragDrop(Me.txtUdaj1.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub txtUdaj2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUdaj2.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.txtUdaj2.DoDragDrop(Me.txtUdaj2.Text, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    ''' <summary>
    ''' Wired to the button and to every generator option and the length box, so any change produces
    ''' a new password at once. dlgAddEdit_Load can also call it.
    ''' </summary>
    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click, numLen.ValueChanged, chkSYM.Click, chkLCAZ.Click, chkUCAZ.Click, chkCustom.Click, chk09.Click, chkStrongPass.Click, txtCustom.TextChanged
        Dim cLen As Integer, vSTR As String, noveHeslo As String

        ' With chkStrongPass checked, the loop redraws until txtPassword.SelSecurity reports 3.
        ' Unchecked, it runs exactly one pass, including the pass that only shows the empty-pool
        ' message.
        Do
            vSTR = ""
            noveHeslo = ""

            'kontrola jestli je vybraný checkbox
            If (chkUCAZ.CheckState = CheckState.Checked) Or (chkStrongPass.CheckState = CheckState.Checked) Then
                vSTR = vSTR & UCAZ
            End If

            If (chkLCAZ.CheckState = CheckState.Checked) Or (chkStrongPass.CheckState = CheckState.Checked) Then
                vSTR = vSTR & LCAZ
            End If

            If (chk09.CheckState = CheckState.Checked) Or (chkStrongPass.CheckState = CheckState.Checked) Then
                vSTR = vSTR & S09
            End If

            If (chkSYM.CheckState = CheckState.Checked) Or (chkStrongPass.CheckState = CheckState.Checked) Then
                vSTR = vSTR & SYM
            End If

            ' Custom characters are appended as typed, so repeated characters appear more often.
            ' With "aa" added to the 26 lower-case letters, "a" is 3 of 28 positions.
            If chkCustom.CheckState = CheckState.Checked Then
                vSTR = vSTR & txtCustom.Text
            End If

            ' An empty pool would give NahodnyIndex a zero range and divide by zero, so the
            ' message is shown and the password box is left as it was.
            If Len(vSTR) = 0 Then
                MessageBox.Show("Musíte vybrat znaky pro vložení.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Randomize()
                ' Each of the numLen.Value positions draws one 0-based index from NahodnyIndex.
                ' The +1 converts it to Mid's 1-based position. With a 62-character pool, index 61
                ' picks the last character.
                For cLen = 0 To numLen.Value - 1
                    noveHeslo = noveHeslo & Mid(vSTR, NahodnyIndex(Len(vSTR)) + 1, 1)
                Next
                ' The result goes through SelPassword on the password control rather than straight
                ' into txtPassword1. SelSecurity is read back from that same control.
                txtPassword.SelPassword = noveHeslo
            End If
        Loop Until txtPassword.SelSecurity = 3 Or chkStrongPass.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Returns an index in 0 to rozsah-1, taken from cryptographic random bytes and not from Rnd.
    ''' rozsah must be positive, which cmdGenerate_Click ensures.
    ''' </summary>
    Private Shared Function NahodnyIndex(ByVal rozsah As Integer) As Integer
        Dim buf(3) As Byte
        Dim hodnota As UInteger
        ' Values at or above hranice are rejected so that every remainder is equally likely. For
        ' rozsah 10: MaxValue mod 10 is 5, hranice is 4294967290, and the 4294967290 accepted
        ' values split evenly into ten remainders of 429496729 each.
        Dim hranice As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(rozsah))
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            ' Four fresh bytes form one UInteger per try. At most rozsah-1 of the roughly 4.29
            ' billion values are rejected, so a retry is rare.
            Do
                rng.GetBytes(buf)
                hodnota = BitConverter.ToUInt32(buf, 0)
            Loop While hodnota >= hranice
        End Using
        Return CInt(hodnota Mod CUInt(rozsah))
    End Function
    ''' <summary>
    ''' Keeps the custom box read-only while it is not used. Its TextChanged event still regenerates
    ''' the password through cmdGenerate_Click.
    ''' </summary>
    Private Sub chkCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCustom.CheckedChanged
        txtCustom.ReadOnly = Not chkCustom.Checked
    End Sub
    Private Sub dlgAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tree must be filled first, because VybratKategorii below searches its nodes.
        Call AktualizaceKategoriefrmAddEdit(Me)
        Dim ex As Exception
        ' Add mode: the main window's selected category becomes the default. Without a selection,
        ' the Try swallows the exception and the fields stay empty.
        If AddEdit = 1 Then
            If Settings.GeneratePasswordAutomaticaly Then Call cmdGenerate_Click(sender, e)
            If frmHesla.trvKategorie.Nodes.Count Then
                Try
                    txtKategorie.Text = frmHesla.trvKategorie.SelectedNode.FullPath
                    txtNovyTyp.Text = frmHesla.trvKategorie.SelectedNode.FullPath
                    VybratKategorii(trvKategorie.Nodes)
                Catch ex

                End Try


            End If
        ElseIf AddEdit = 2 Then
            ' Edit mode copies record Polozka from cColHesla into the fields. The tree node
            ' matching its category is then selected.
            Me.Text = "Editovat  záznam"
            txtKategorie.Text = cColHesla(Polozka).typ
            VybratKategorii(trvKategorie.Nodes)
            txtPopis.Text = cColHesla(Polozka).popis
            txtStranka.Text = cColHesla(Polozka).stranka
            txtLogin.Text = cColHesla(Polozka).login
            txtPassword.txtPassword1.Text = cColHesla(Polozka).password
            txtUdaj1.Text = cColHesla(Polozka).udaj1
            txtUdaj2.Text = cColHesla(Polozka).udaj2
            ' A stored platnostdo of 0 means no expiry. Any other value is the Date.ToBinary form
            ' written by OK_Button_Click.
            If cColHesla(Polozka).platnostdo <> 0 Then 'Omezená platnost
                chbOmezenaPlatnost.Checked = True
                dtpPlatnostDo.Enabled = True
                ' Setting Checked above already raised CheckedChanged and validated the picker's
                ' previous value. The explicit validation after Value is set marks the stored date
                ' itself, so an expiry that has already passed shows its error at once.
                dtpPlatnostDo.Value = Date.FromBinary(cColHesla(Polozka).platnostdo)
                ' MinDate is set equal to Value, so the picker cannot go before the stored date
                ' or, in the other cases, before tomorrow.
                dtpPlatnostDo.MinDate = dtpPlatnostDo.Value
                Call dtpPlatnostDo_Validating(sender, New System.ComponentModel.CancelEventArgs())
            Else 'Neomezena platnost
                chbOmezenaPlatnost.Checked = False
                dtpPlatnostDo.Enabled = False
                dtpPlatnostDo.Value = Date.Now.Date.AddDays(1)
                dtpPlatnostDo.MinDate = dtpPlatnostDo.Value
            End If
            ' Returns early so that the add-mode default below does not overwrite the loaded
            ' expiry date.
            Exit Sub
        End If
        ' In add mode the default expiry is tomorrow, the first date that dtpPlatnostDo_Validating
        ' accepts.
        dtpPlatnostDo.Value = Date.Now.Date.AddDays(1)
        dtpPlatnostDo.MinDate = dtpPlatnostDo.Value
    End Sub
    ''' <summary>
    ''' The tree starts on the category in txtKategorie, so that the tree taking the focus keeps it.
    ''' </summary>
    Private Sub VybratKategorii(ByVal uzly As TreeNodeCollection)
        ' Walks the whole tree depth-first without stopping at the first match. If two nodes have
        ' the same FullPath, the last one visited ends up selected.
        For Each uzel As TreeNode In uzly
            If uzel.FullPath = txtKategorie.Text Then trvKategorie.SelectedNode = uzel
            VybratKategorii(uzel.Nodes)
        Next
    End Sub
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        BezpecnostniLimit = Settings.LockSec
        Dim ChybneUdaje As Boolean = False
        ' The Validating events fire only when focus leaves a control, so each check is run here
        ' to cover fields that were never visited.
        Call txtKategorie_Validating(sender, New System.ComponentModel.CancelEventArgs())
        Call txtPopis_Validating(sender, New System.ComponentModel.CancelEventArgs())
        Call txtLogin_Validating(sender, New System.ComponentModel.CancelEventArgs())
        Call txtPassword_Validating(sender, New System.ComponentModel.CancelEventArgs())
        ' The date is checked only when the expiry is limited.
        If chbOmezenaPlatnost.Checked Then Call dtpPlatnostDo_Validating(sender, New System.ComponentModel.CancelEventArgs())
        ' Only direct children of the form are checked. All five validated controls are direct
        ' children, but a control inside grpTvorbaHesla would be skipped. They are copied first:
        ' Mono's GetError adds a control to the form for each control it is asked about.
        For Each ovladac As Control In Me.Controls.Cast(Of Control)().ToArray()
            If ErrorProvider.GetError(ovladac) <> "" Then
                MessageBox.Show("Neopravili jste všechny chybné údaje." & vbCrLf & vbCrLf & "Opravte všechny chyby.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ChybneUdaje = True
                Exit For
            End If
        Next ovladac
        If ChybneUdaje = False Then
            ' In edit mode the old record is removed before the duplicate scan, so it cannot match
            ' itself. The edited copy in Zaznam is what replaces it.
            If AddEdit = 2 Then
                cColHesla.Remove(Polozka)
                ' cColHesla is indexed from 1. If the last of 5 records is removed, Count becomes
                ' 4 and Polozka drops from 5 to 4, so it stays a valid position.
                If Polozka > cColHesla.Count Then
                    Polozka -= 1
                End If
            End If
' The scan restarts here after each rename, because the new description could clash with some
' other record.
Overeni:
            Dim popisZaznamu As String, kategorieZaznamu As String
            ' Count is narrowed to Short, so the loop works for up to 32,767 records.
            Dim maxPoc As Short = cColHesla.Count
            For i As Short = 1 To maxPoc
                popisZaznamu = cColHesla(i).popis
                kategorieZaznamu = cColHesla(i).typ
                ' A duplicate means both the description and the category path are equal. Default
                ' VB string comparison is case-sensitive, so "Mail" and "mail" do not match.
                If (txtPopis.Text = popisZaznamu) And (txtKategorie.Text = kategorieZaznamu) Then
                    ' Answering No keeps the duplicate and leaves the scan through Exit For.
                    ' Answering Yes asks for a new description.
                    If MessageBox.Show("Záznam " & _
                                       cColHesla(i).typ & " - " & _
                                       cColHesla(i).popis & " již existuje. Program podporuje záznamy se stejným popisem ve stejné kategorii, ale pro Vás může být težší najít hledaný záznam." & vbCrLf & vbCrLf & _
                                       "Chcete změnit popis záznamu?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Dim dlgNovyPopis As New dlgPridatPrejmenovat
                        dlgNovyPopis.Owner = Me
                        dlgNovyPopis.Text = "Nový popis"
                        dlgNovyPopis.lblTyp.Text = "Zadejte nový popis pro záznam" & vbCrLf & cColHesla(i).typ & " - " & cColHesla(i).popis
                        dlgNovyPopis.txtKategorie.Text = ""
Pokracovat:
                        ' Reached again when the description box is left empty, so the same helper
                        ' dialog is reopened until some text is present.
                        dlgNovyPopis.ShowDialog()
                        If dlgNovyPopis.DialogResult = Windows.Forms.DialogResult.OK Then
                            txtPopis.Text = dlgNovyPopis.txtKategorie.Text
                        ElseIf dlgNovyPopis.DialogResult = Windows.Forms.DialogResult.Abort Then
                            ' Abort from the helper closes this dialog with Abort as well, without
                            ' filling cConNewHeslo.
                            Me.DialogResult = Windows.Forms.DialogResult.Abort
                            Close()
                            Exit Sub
                        ElseIf dlgNovyPopis.DialogResult = Windows.Forms.DialogResult.Cancel Then
                            ' After Cancel the old description stays, so the jump to Overeni finds
                            ' the same duplicate and asks the question again.
                            MessageBox.Show("Nevyplnili jste nový popis pro záznam.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        dlgNovyPopis.Close()
                        If Len(txtPopis.Text) = 0 Then
                            GoTo Pokracovat
                        End If
                        GoTo Overeni
                    Else
                        Exit For
                    End If
                End If
                ' Lets the message loop process pending events during the scan.
                Application.DoEvents()
            Next i
        Else
            ' None keeps the dialog open so the marked fields can be corrected.
            Me.DialogResult = DialogResult.None
            Return
        End If
        ' Reached only after the fields passed and no duplicate remains, or the user chose to keep
        ' one.
        With cConNewHeslo
            .Typ = txtKategorie.Text
            ' Rnd returns a Single in [0, 1), so the ID is that value scaled by 1E+18. Randomize
            ' seeds it from the clock, so each start draws other IDs.
            Randomize()
            .ID = Rnd(Rnd(1.0E+18F)) * 1.0E+18F
            .Popis = txtPopis.Text
            .Stranka = txtStranka.Text
            .Login = txtLogin.Text
            .Password = txtPassword.txtPassword1.Text
            .Udaj1 = txtUdaj1.Text
            .Udaj2 = txtUdaj2.Text
            ' Only the date part is stored as ToBinary. An unchecked box stores 0, which
            ' dlgAddEdit_Load reads back as no expiry.
            If chbOmezenaPlatnost.Checked Then
                .PlatnostDo = dtpPlatnostDo.Value.Date.ToBinary
            Else
                .PlatnostDo = 0
            End If
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves cConNewHeslo unfilled. In edit mode the record in cColHesla is untouched,
    ''' because the removal happens only in OK_Button_Click.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
