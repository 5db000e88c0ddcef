' Defines a Windows Forms window's controls, native calls and shared state. Its designer fields
' hold the buttons, list columns, context menus and timer, and WithEvents binds their handlers
' when InitializeComponent assigns them. The Declare statements import calls from vzdapi.dll for
' starting, stopping, getting text, speaking and ESP sends. They also import user32 calls to find
' another window, step through sibling windows, read their text and send or post mouse and button
' messages. The remaining fields are game state shared by the form's methods: round counters,
' player lists, per-player decks and score tables, with some values seeded from application
' settings.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports System.Media
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent assigns them, so the
    ''' constructor builds the controls before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True, and
            ' only if a container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a control to a WithEvents field attaches its Handles methods, and reassigning the
    ''' field moves them to the new control.
    ''' </summary>
    Friend WithEvents btnListPlayers As System.Windows.Forms.Button
    Friend WithEvents btnListScores As System.Windows.Forms.Button
    Friend WithEvents btnDPWinners As System.Windows.Forms.Button
    Friend WithEvents btnListLostToken As System.Windows.Forms.Button
    Friend WithEvents btnCheckSends As System.Windows.Forms.Button
    Friend WithEvents btnNextRound As System.Windows.Forms.Button
    Friend WithEvents btnGetRegisters As System.Windows.Forms.Button
    Friend WithEvents btnAskForRegisters As System.Windows.Forms.Button
    Friend WithEvents btnDPCaller As System.Windows.Forms.Button
    Friend WithEvents btnStartGame As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerCancelESPMail As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ESPToSendInResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverrideCheckSendsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PauseAndResumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListTokensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListRoundPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListTotal3OfAKindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TiebreakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddPlayerToTiebreakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These are the standard Win32 message and GetWindow command numbers, typed UInt32 while the
    ''' SendMessage overloads take Integer.
    ''' </summary>
    Private Const WM_GETTEXT As UInt32 = &HD
    Private Const WM_GETTEXTLENGTH As UInt32 = &HE
    ''' <summary>
    ''' A button-down message followed by a button-up message to the same window makes up one
    ''' simulated click, while BM_SETSTATE changes only a button's highlight.
    ''' </summary>
    Private Const BM_SETSTATE As UInt32 = &HF3
    Private Const WM_LBUTTONUP As UInt32 = &H202
    Private Const WM_LBUTTONDOWN As UInt32 = &H201
    Private Const GW_HWNDNEXT As UInt32 = 2

    ''' <summary>
    ''' A plain Declare with no Auto or Unicode marshals String arguments as ANSI.
    ''' </summary>
    Private Declare Function DapiStart Lib "vzdapi.dll" (ByVal AppName As String) As Boolean
    Private Declare Function DapiStop Lib "vzdapi.dll" () As Integer
    Private Declare Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    Private Declare Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    Private Declare Function DapiSpeak Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean
    Private Declare Function DapiESP Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean

    ''' <summary>
    ''' With the ANSI FindWindowA, passing Nothing for either argument matches any class or any
    ''' title.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Auto Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As UInteger) As IntPtr
    ''' <summary>
    ''' These overloads differ only in the lParam type, so VB picks one by the argument's type: a
    ''' ByRef IntPtr lets the callee write back, and a StringBuilder receives text up to its
    ''' capacity, as WM_GETTEXT needs.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, _
    ByVal Msg As Integer, ByVal wParam As IntPtr, ByRef lParam As IntPtr) As IntPtr

    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByRef lParam As IntPtr) As Integer

    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wparam As Integer, ByVal lparam As System.Text.StringBuilder) As IntPtr

    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wparam As Integer, ByVal lparam As Integer) As IntPtr

    ''' <summary>
    ''' PostMessage queues the message and returns at once, unlike SendMessage, which waits until
    ''' the target window has processed it.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As System.IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public eachRound As Integer
    Public Character As String
    ''' <summary>
    ''' These settings are read once, when the form is constructed, so later changes to My.Settings
    ''' are not seen unless the fields are reassigned.
    ''' </summary>
    Public TalkDelay As Double = My.Settings.TalkDelay
    Public ESPDelay As Double = My.Settings.ESPDelay
    Public PooferSpin As Integer = My.Settings.PooferSpin
    Public StopTheBusLastCharacter As String

    Dim WorldNotFound As Boolean = False
    ''' <summary>
    ''' Declared As Object, these lists are used through late binding, so misspelled members fail
    ''' only at run time.
    ''' </summary>
    Dim names As Object = New ArrayList
    Dim dpWinners As Object = New ArrayList
    Dim rnd As New Random()
    Dim rand As New Random()
    Dim GetHost As String
    Private intRound As Integer = 0
    ''' <summary>
    ''' Add throws if the key already exists, while assigning through the indexer replaces the
    ''' stored name.
    ''' </summary>
    Dim dicLowestPlayer As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Keys use the default case-sensitive comparer, so names that differ only in case get separate
    ''' decks.
    ''' </summary>
    Dim dicPlayerDeck As New Dictionary(Of String, DeckOfCards)

    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Keys are case-sensitive here as well, and one key holds only one total, so a later store for
    ''' the same name replaces the earlier one.
    ''' </summary>
    Dim dicMonthlyScores As New Dictionary(Of String, Integer)  'player name, monthly total

End Class
