' Declares part of a Windows Forms window: the menu items, toolbar buttons and tool strip panels
' it handles events for, private state for list sorting and printing, and Win32 declarations for
' reading key state, sending window messages and launching shell operations. The constructor
' creates the controls through InitializeComponent, and these fields are Nothing until it has run.
' Dispose releases the designer's component container and then lets the base form finish its own
' cleanup.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clauses bound to them attach when a control
    ''' is assigned and move to the new object if the field is reassigned.
    ''' </summary>
    Friend WithEvents tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSeraditZaznamyAZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDarovani As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZobrazitHesla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNapoveda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZaznamyZobrazitHesla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmUlozitZalohu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSeraditZaznamyZA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsNabidka As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNovy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOtevrit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUlozit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbTisk As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbZamknout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBezpecnostniLimit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNovyZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVymazatZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbZobrazitHesla As System.Windows.Forms.ToolStripButton
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

#Region "Proměnné"
    ''' <summary>
    ''' A value of -1 means no column has been chosen yet, because ListView column indexes start at
    ''' 0.
    ''' </summary>
    Private sortColumn As Integer = -1 'Slouží ke třídění položek v ListView
    Private mPage As Integer 'Slouží k zobrazení první strany při tisku
    Private ist As Int16 'Slouží k výpočtům pri tisku paginace
    Private jst As Int16 'Slouží k výpočtům pri tisku paginace
    Private rS As Single 'Slouží k výpočtům pri tisku číslování stran
    Private Typ As String
    Private Const VK_CONTROL As Integer = &H11 ' Control key code
    Private keyPressed As Object 'Ověřováni stisknuto CTRL+C
    Private Const WM_COPY As Integer = &H301 'Ověřováni stisknuto CTRL+C
    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance already exists when
    ''' InitializeComponent is called.
    ''' </summary>
    Private cConNewHeslo As New clsHesla
#End Region

#Region "OperationSystemComponents"
    ''' <summary>
    ''' The high-order bit of the result is set while the key is held down, so a negative Short
    ''' means the key is currently pressed.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' The ANSI entry point is bound here, and the handle and both parameters are passed as 32-bit
    ''' integers; a message such as WM_COPY needs no wParam or lParam.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, _
    ByVal wMsg As Integer, ByVal wParam As Integer, _
    ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Field order and types must match the native structure, because it is marshalled by
    ''' reference; cbSize has to hold the marshalled size before the call.
    ''' </summary>
    Private Structure SHELLEXECUTEINFO
        Dim cbSize As Integer
        Dim fMask As UInt32
        Dim hwnd As IntPtr
        <MarshalAs(UnmanagedType.LPTStr)> Dim lpVerb As String
        <MarshalAs(UnmanagedType.LPTStr)> Dim lpFile As String
        <MarshalAs(UnmanagedType.LPTStr)> Dim lpParameters As String
        <MarshalAs(UnmanagedType.LPTStr)> Dim lpDirectory As String
        Dim nShow As Integer
        Dim hInstApp As Integer
        Dim lpIDList As Integer
        <MarshalAs(UnmanagedType.LPTStr)> Dim lpClass As String
        Dim hkeyClass As Integer
        Dim hotKey As Integer
        Dim hIcon As IntPtr
        Dim hProcess As IntPtr
    End Structure
    ''' <summary>
    ''' With this flag set, the shell fills hProcess with a handle to the started process.
    ''' </summary>
    Private Const SEE_MASK_NOCLOSEPROCESS As Integer = &H40
    Private Const SEE_MASK_INVOKEIDLIST As Integer = &HC
    ''' <summary>
    ''' Setting this flag stops the shell from showing its own error dialogs.
    ''' </summary>
    Private Const SEE_MASK_FLAG_NO_UI As Integer = &H400
    ''' <summary>
    ''' A nonzero return means the shell operation started.
    ''' </summary>
    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Int32

#End Region

#Region "Konstruktor"
    ''' <summary>
    ''' InitializeComponent must run before any control field is used.
    ''' </summary>
    Public Sub New()
        ' Toto volání je vyžadováno návrhovým pracovním prostorem.
        InitializeComponent()
    End Sub
#End Region

#Region "Destruktor"

    ''' <summary>
    ''' 'Uvolnění z paměti
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed objects are left
        ' alone; components can be Nothing if the designer created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
