' A Windows Forms user control that rates a typed password by how many kinds of character it
' contains, and colors a strength indicator to match. Each edit of the first box runs
' ChangePassword. That calls Power to write the rating into the shared Security field, then paints
' the indicator. ShowPassword1 switches between a one-box layout and a two-box layout, moves the
' indicator controls and rerates. SelPassword returns the text only when Security is 3 and, in
' two-box mode, both boxes match. Otherwise it returns an empty string.
Imports System.ComponentModel

Public Class PasswordControl

#Region "settings"
    <System.ComponentModel.Description("Vrací nebo nastavuje heslo."), _
    System.ComponentModel.Category("Appearance")> _
    Public Property SelPassword() As String
        Get
            ' In one-box mode "abcD12" rates 3 and is returned, while "abcdef" rates 1 and gives
            ' an empty string.
            If ShowPassword1 = False Then
                If Security = 3 Then
                    Return txtPassword1.Text
                Else
                    Return ""
                End If
            Else
                ' In two-box mode, differing boxes give an empty string even when the rating is 3.
                If txtPassword1.Text = txtPassword2.Text And Security = 3 Then
                    Return txtPassword1.Text
                Else
                    Return ""
                End If
            End If
        End Get
        Set(ByVal value As String)
            ' Filling both boxes lets a value set here pass the match test, and ChangePassword
            ' refreshes Security, which the getter reads.
            txtPassword1.Text = value
            txtPassword2.Text = value
            ChangePassword()
        End Set
    End Property
    <System.ComponentModel.Description("Vrací bezpečnost hesla."), _
    System.ComponentModel.Category("Appearance")> _
    Public ReadOnly Property SelSecurity() As String
        Get
            ' The Byte rating comes back as text, for example "3", or "0" before any rating has
            ' run.
            Return Security
        End Get
    End Property
    <System.ComponentModel.Description("Vrací nebo nastavuje popis label 1."), _
    System.ComponentModel.Category("Appearance")> _
    Public Property SetLabelText1() As String
        Get
            Return lblPuvodniHeslo.Text
        End Get
        Set(ByVal value As String)
            lblPuvodniHeslo.Text = value
        End Set
    End Property
    <System.ComponentModel.Description("Vrací nebo nastavuje popis label 2."), _
    System.ComponentModel.Category("Appearance")> _
    Public Property SetLabelText2() As String
        Get
            Return lblNoveHeslo.Text
        End Get
        Set(ByVal value As String)
            lblNoveHeslo.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Power writes this through its ByRef argument. The getters and ChangePassword only read it.
    ''' </summary>
    Private Security As Byte
    Private ShowPassword As Boolean
    <System.ComponentModel.Description("Zobrazit staré heslo."), _
    System.ComponentModel.Category("Appearance")> _
    Public Property ShowPassword1() As Boolean
        Get
            Return ShowPassword
        End Get
        Set(ByVal value As Boolean)
            ' The layout uses fixed pixel positions. Hiding the second box lifts the indicator and
            ' help button to the top row.
            If value = False Then
                txtPassword2.Visible = False
                lblNoveHeslo.Visible = False

                lblBezpecnostHesla.Left = 110
                lblBezpecnostHesla.Top = 0
                lblPower.Left = 110
                lblPower.Top = 15
                picPower.Left = 110
                picPower.Top = 15
                btnHelp.Left = 225
                btnHelp.Top = 0
            Else
                txtPassword2.Visible = True
                lblNoveHeslo.Visible = True

                lblBezpecnostHesla.Left = 110
                lblBezpecnostHesla.Top = 18
                lblPower.Left = 110
                lblPower.Top = 34
                picPower.Left = 110
                picPower.Top = 34
                btnHelp.Left = 225
                btnHelp.Top = 12
            End If

            ShowPassword = value
            ' Rerating keeps Security and the indicator current after the layout change.
            ChangePassword()
        End Set
    End Property
#End Region

#Region "functions"
    ''' <summary>
    ''' Each character sets one flag for its class, and the result is the count of flags set,
    ''' clamped to 1..3, with a matching color. For "Ab1!" the count is 4, so the result is 3 and
    ''' LightGreen. Any exception leaves the last rating set.
    ''' </summary>
    Public Function Power(ByRef Value As Byte) As System.Drawing.Color
        Dim Small As Byte = 0
        Dim Big As Byte = 0
        Dim Digital As Byte = 0
        Dim Other As Byte = 0
        ' An empty password rates 1, as one with a single kind does.
        Power = Color.Red
        Value = 1
        Try
            For Position As Short = 0 To txtPassword1.Text.Length - 1
                Select Case txtPassword1.Text.Chars(Position)
                    Case "0"c To "9"c
                        Digital = 1
                    Case "a"c To "z"c
                        Small = 1
                    Case "A"c To "Z"c
                        Big = 1
                    ' A space clears every flag, so only characters after the last space count.
                    ' For "Ab1 x" only 'x' counts, giving 1.
                    Case " "c
                        Big = 0
                        Other = 0
                        Digital = 0
                        Small = 0
                    Case Else
                        Other = 1
                End Select
                ' The rating is reassigned after every character, so the values left after the
                ' loop describe the whole scan.
                If Small + Big + Digital + Other <= 1 Then
                    Power = Color.Red
                    Value = 1
                ElseIf Small + Big + Digital + Other = 2 Then
                    Power = Color.Orange
                    Value = 2
                ElseIf Small + Big + Digital + Other >= 3 Then
                    Power = Color.LightGreen
                    Value = 3
                End If
            Next
        Catch Ex As Exception
        End Try
    End Function
#End Region

#Region "form change"
    Private Sub txtPassword1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword1.TextChanged
        ChangePassword()
    End Sub
    Public Sub ChangePassword()
        Dim mPower As Color = Power(Security)
        ' Below six characters the indicator stays white and unrated. Security is still updated,
        ' so SelPassword can return "aB1".
        If txtPassword1.TextLength >= 6 Then
            picPower.BackColor = mPower
            lblPower.BackColor = mPower
            If Security = 1 Then
                lblPower.Text = "Málo bezpečné"
            ElseIf Security = 2 Then
                lblPower.Text = "Středně bezpečné"
            ElseIf Security = 3 Then
                lblPower.Text = "Bezpečné"
            End If
        Else
            picPower.BackColor = Color.White
            lblPower.BackColor = Color.White
            lblPower.Text = "Nehodnoceno"
        End If
    End Sub
#End Region

#Region "form help"
    ''' <summary>
    ''' The help program is looked for under the Help folder of the startup path. A missing file
    ''' shows an error with that path, and a failed launch is silently ignored.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If IO.File.Exists(Application.StartupPath & "\Help\Password.NET Help.exe") = False Then
            MessageBox.Show("Soubor nenalezen." & vbNewLine & vbNewLine & Application.StartupPath & "\Help\Password.NET Help.exe", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                Shell("""" & Application.StartupPath & "\Help\Password.NET Help.exe"" 1", AppWinStyle.NormalFocus)
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region

End Class
