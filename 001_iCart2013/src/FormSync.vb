' Designer-generated half of a Windows Forms form. It disposes the designer's component container,
' declares the controls and menu items as WithEvents fields so handlers can attach with Handles
' clauses, and holds a few default settings fields. The constructor runs InitializeComponent. The
' control fields stay Nothing until something assigns them, so nothing should touch them before
' that call. Option Strict Off allows late binding and implicit narrowing conversions anywhere in
' the class.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class FormSync
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, because when disposing is
        ' False other managed objects may already have been finalized; components can also be
        ' Nothing if no component was ever placed in it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not disposing is True, so the form's own resources are
        ' released in both cases.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the fields below, mainMenu1 is Private and lacks WithEvents, so no Handles clause can
    ''' bind to it.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Set_TextBoxConStr3 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ConStr_ButtonOK3 As System.Windows.Forms.Button
    Friend WithEvents Set_Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Set_ButtonConStr2 As System.Windows.Forms.Button
    Friend WithEvents Set_TextBoxConStr2 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ConStr_ButtonOK2 As System.Windows.Forms.Button
    Friend WithEvents Set_Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Set_TextBoxAppPath As System.Windows.Forms.TextBox
    Friend WithEvents Set_Label001 As System.Windows.Forms.Label
    Friend WithEvents Set_ConStr_TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ConStr_TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ConStr_TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ConStr_TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Set_ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents SetPanel32 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonUpdateRecord As System.Windows.Forms.Button
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemUpdateRecord As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxAddModi As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSentDates As System.Windows.Forms.Button
    Friend WithEvents MenuItemUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBoxrRemoteStockFiter As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' The language starts empty, and the port defaults to the text "1433", the standard SQL Server
    ''' TCP port, kept as a string rather than a number.
    ''' </summary>
    Dim My_Settings_Language As String = ""
    Dim My_Settings_RemotePort As String = "1433"

    Dim ServerName As String
    Dim DB_nameD As String


    ''' <summary>
    ''' These are default login values; "sa" is the SQL Server system administrator login name.
    ''' </summary>
    Dim user_name As String = "sa"
    Dim password As String = "<password>"

    ''' <summary>
    ''' Both selections start at -1, a value no zero-based list index can take.
    ''' </summary>
    Dim DB_Select As Integer = -1
    Dim TB_Select As Integer = -1



    Dim ProgressBarLocation As Integer


    ''' <summary>
    ''' sw is Nothing until assigned, so any use must create the Stopwatch first.
    ''' </summary>
    Private sw As Stopwatch

    Dim AddNumber As Integer = 10000

    ''' <summary>
    ''' In Visual Basic the field initializers above run before this body, so the defaults are
    ''' already set when InitializeComponent executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
