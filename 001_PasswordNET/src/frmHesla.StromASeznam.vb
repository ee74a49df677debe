' Handles user input on the category tree, the record list and the splitter. Selecting a tree node
' stores its full path and refreshes this form, and also frmOkno when Settings.ShowFloatingWindow
' is 1. Activating a list item finds its record in cColHesla and shows the record's fields. It
' then either mirrors those fields into frmOkno, or copies the login to the clipboard and starts
' tmrSend. Column clicks flip the sort order. Column widths and the splitter position are saved to
' Settings. Most handlers reset BezpecnostniLimit to Settings.LockSec.
Imports System.Security.Cryptography

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read-only view that returns whatever cConNewHeslo holds at the moment of the call.
    ''' </summary>
    Private ReadOnly Property Zaznam() As clsHesla
        Get
            Return cConNewHeslo
        End Get
    End Property

    Private Sub trvKategorie_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvKategorie.AfterSelect

        ' trvAktivni acts as a guard. While the refresh below runs it is 1, so any AfterSelect
        ' raised during the refresh is skipped. It goes back to 0 afterwards.
        If trvAktivni = 0 Then

            trvAktivni = 1

            ' Any user activity restarts BezpecnostniLimit from Settings.LockSec.
            BezpecnostniLimit = Settings.LockSec
            ' Clearing both flags lets the next ItemActivate write the selected description into
            ' frmOkno.cboHodnoty.
            ZobrazitZPredVyprsenim = False
            ZobrazitNajitClick = False

            ' FullPath joins node texts with the tree's PathSeparator. With the default backslash
            ' this gives a path such as "Web\Mail".
            trvFullPath = e.Node.FullPath
            AktualizaceHodnotyfrmHesla(False)

            If Settings.ShowFloatingWindow = 1S Then

                AktualizaceHodnotyfrmOkno(False)

                ExpandKategorie(frmOkno.trvKategorie.Nodes, 0, trvKategorie, frmOkno.trvKategorie)

            End If

            trvAktivni = 0

        End If

    End Sub

    Private Sub trvKategorie_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvKategorie.NodeMouseClick

        With trvKategorie

            ' A right click does not change the TreeView selection by itself. Selecting the node
            ' under the cursor here makes it raise AfterSelect too.
            Dim clickedNode As TreeNode = .GetNodeAt(.PointToClient(MousePosition))

            If Not clickedNode Is Nothing Then

                .SelectedNode = clickedNode

            End If

        End With

    End Sub

    Private Sub lvwZaznamy_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwZaznamy.ItemActivate

        BezpecnostniLimit = Settings.LockSec

        Try

            ' With no selected item, SelectedItems(0) throws. The empty Catch then leaves the
            ' labels unchanged.
            Dim cPopis As String = lvwZaznamy.SelectedItems(0).Text

            Dim cID As String = CType(lvwZaznamy.SelectedItems(0).Tag, String)

            ' cColHesla is indexed from 1.
            For lLoop As Int16 = 1 To cColHesla.Count

                ' A record is matched on both description and ID, so two records with the same
                ' description are told apart by their Tag ID.
                If cColHesla(lLoop).popis = cPopis And cColHesla(lLoop).ID = cID Then

                    Dim cNazovBunky = cColHesla(lLoop).popis
                    Dim cWww = cColHesla(lLoop).stranka
                    Dim cLogin = cColHesla(lLoop).login
                    ' The stored password is shown only after passing through TvorbaHesla.
                    Dim cPassword = TvorbaHesla(cColHesla(lLoop).password)
                    Dim cUdaj1 = cColHesla(lLoop).udaj1
                    Dim cUdaj2 = cColHesla(lLoop).udaj2

                    grbHodnoty.Text = CStr(cNazovBunky)
                    lblStranka.Text = CStr(cWww)
                    lblLogin.Text = CStr(cLogin)
                    lblPassword.Text = CStr(cPassword)
                    lblUdaj1.Text = CStr(cUdaj1)
                    lblUdaj2.Text = CStr(cUdaj2)

                    ' A platnostdo of 0 leaves the expiry label blank. Any other value is read as
                    ' a Date.ToBinary value.
                    If cColHesla(lLoop).platnostdo = 0 Then
                        lblPlatnostDO.Text = ""
                    Else
                        lblPlatnostDO.Text = CStr(Date.FromBinary(cColHesla(lLoop).platnostdo))
                    End If

                    ' The chosen record is the one whose login goes to the clipboard below.
                    Polozka = lLoop

                    If Settings.ShowFloatingWindow = 1S Then

                        frmOkno.Text = CStr(cNazovBunky)
                        frmOkno.lblLogin.Text = CStr(cLogin)
                        frmOkno.lblPassword.Text = CStr(cPassword)
                        frmOkno.lblUdaj1.Text = CStr(cUdaj1)
                        frmOkno.lblUdaj2.Text = CStr(cUdaj2)
                    Else

                        Try

                            ' The clipboard is used only when there is no floating window.
                            ' SchrankaStav gets 1 on success and 5 when SetText throws.
                            Clipboard.SetText(cColHesla(Polozka).login, TextDataFormat.Text)
                            SchrankaStav(1)
                        Catch ex As Exception

                            SchrankaStav(5)

                        End Try

                        ' LoginPassword and Tick are the state that tmrSend works from once it is
                        ' enabled.
                        LoginPassword = 1
                        Tick = Date.Now
                        tmrSend.Enabled = True

                        Exit For

                    End If

                    Polozka = lLoop

                    Exit For

                End If
            Next

        Catch e1 As System.Exception

        End Try

        ' The combo box is mirrored only when neither flag is set, which is the case after a plain
        ' tree selection.
        If Settings.ShowFloatingWindow = 1S And ZobrazitZPredVyprsenim = False And ZobrazitNajitClick = False Then

            Try

                frmOkno.cboHodnoty.SelectedText = lvwZaznamy.SelectedItems(0).Text
                frmOkno.cboHodnoty.Text = lvwZaznamy.SelectedItems(0).Text

            Catch e1 As System.Exception

            End Try

        End If

    End Sub

    Private Sub lvwZaznamy_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwZaznamy.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' The record is activated first, so the context menu works on the clicked record.
            lvwZaznamy_ItemActivate(lvwZaznamy, e)

            cmsZaznamy.Show(lvwZaznamy, e.X, e.Y)

        End If

    End Sub

    Private Sub lvwZaznamy_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lvwZaznamy.ColumnWidthChanged

        BezpecnostniLimit = Settings.LockSec

        With lvwZaznamy

            Try

                ' The six widths are saved space-separated, for example "120 80 80 100 60 60". If
                ' any column is missing, the exception leaves Settings.ListView unchanged.
                Settings.ListView = (.Columns(0).Width & " " & .Columns(1).Width & " " & .Columns(2).Width & " " & .Columns(3).Width & " " & .Columns(4).Width & " " & .Columns(5).Width)

            Catch ex As Exception

            End Try

        End With

    End Sub

    Private Sub lvwZaznamy_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwZaznamy.ColumnClick

        ' sortColumn keeps the last clicked column. Clicking a new column starts ascending, and
        ' clicking the same column again reverses the order.
        BezpecnostniLimit = Settings.LockSec

        ' Determine whether the clicked column has been clicked before.
        If e.Column <> sortColumn Then

            'New Column clicked.
            sortColumn = e.Column

            'Sort in ascending order.
            lvwZaznamy.Sorting = Windows.Forms.SortOrder.Ascending
        Else

            ' Reverse the current sort direction for this column.
            If lvwZaznamy.Sorting = Windows.Forms.SortOrder.Ascending Then

                lvwZaznamy.Sorting = Windows.Forms.SortOrder.Descending
            Else

                lvwZaznamy.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        End If

        ' Call the sort method to manually sort.
        lvwZaznamy.Sort()

        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object.
        lvwZaznamy.ListViewItemSorter = New ListViewItemComparer(e.Column, Me.lvwZaznamy.Sorting)

    End Sub

    Private Sub SplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer.SplitterMoved

        ' The distance is stored as text.
        Settings.SplitterDistance = CStr(SplitContainer.SplitterDistance)

    End Sub

End Class
