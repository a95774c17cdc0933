' Declares the state and child controls of a designer-generated Windows Forms form: compile-time
' constants, two column lists and a connection-settings structure, Shared flags and counters, two
' DataTables, two GUID strings, and the WithEvents control fields. The class body holds only
' declarations, so it fixes no order of calls. Its fields are Public, Friend or Shared, so other
' code can read and set them. Shared fields hold one value for every DupChecker instance, while
' the rest belong to each form instance.
#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.IO.MemoryStream
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Threading
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.SystemIcons
Imports System.Runtime.InteropServices

Imports System.ServiceModel
Imports System.Net.Mail


#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

#Region "Public Constants"
    'WARNING! WARNING! WARNING!
    '********************************************************************
    'WARNING! WARNING! WARNING! 
    'The private keys in RenlaVio and RegxServer project must be the same
    '********************************************************************
    'WARNING! WARNING! WARNING!
    Public Const CNSTkey As String = "REPLACE_WITH_KEY"

    ''' <summary>
    ''' As with every Public Const here, the value is copied into any assembly that reads it when
    ''' that assembly is compiled, so a change reaches those assemblies only after they are rebuilt.
    ''' </summary>
    Public Const CNSTprogname As String = "RenlaVio"

    ''' <summary>
    ''' The path names no root key, so it is relative to whatever root it is opened under; the
    ''' trailing backslash lets a subkey or value name be appended without adding a separator.
    ''' </summary>
    Public Const CNSTregistryhive As String = "SOFTWARE\exisone.com\dupchecker2\outlook\" 'WARNING! WARNING! WARNING! Changed in version 1.3.1.6 - Remember about upgrade

    ''' <summary>
    ''' Both are compile-time Integers, so unlike the Shared fields below they cannot change while
    ''' the program runs.
    ''' </summary>
    Public Const CNSTattemtsAllowed As Integer = 20
    Public Const CNSTinitTrackball As Integer = 15
#End Region

#Region "Public Variables"

    ''' <summary>
    ''' Starts empty; a saved column list read at start replaces it.
    ''' </summary>
    Public vl_columns As New List(Of columns)          'List that holds table columns.
    ''' <summary>
    ''' Also starts empty, and is kept as a separate list reference from vl_columns.
    ''' </summary>
    Public vl_displayed_columns As New List(Of columns)

    ''' <summary>
    ''' A Structure, so it is never Nothing: every member starts at its default until the saved
    ''' settings are read.
    ''' </summary>
    Public vl_connection As exisf040

#End Region

#Region "Shared Variables"
    ''' <summary>
    ''' Shared fields exist once for the whole program rather than once per form, starting at False,
    ''' 0 and 0. A second DupChecker instance sees and overwrites the same values.
    ''' </summary>
    Public Shared background_wait As Boolean
    Public Shared number_of_tables As Integer
    Public Shared defaultHeight As Integer
    ''' <summary>
    ''' Also Shared and not assigned here, so code reading it before something sets it gets the
    ''' type's default value.
    ''' </summary>
    Public Shared _MachineProductUsage As SeltevanRegistration.MachineProductUsage

#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Empty until loaded.
    ''' </summary>
    Private src As New DataTable
    ''' <summary>
    ''' A second DataTable held separately from src, also empty until loaded.
    ''' </summary>
    Private src2 As New DataTable

    ''' <summary>
    ''' Both strings start as Nothing rather than an empty string until assigned, so code that
    ''' compares them or takes their length must allow for Nothing.
    ''' </summary>
    Private trigGUID As String
    Private sGUID As String

#End Region

#Region "Controls"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls; assigning a new
    ''' object to one of these fields moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LBwelcome As System.Windows.Forms.Label
    Friend WithEvents LBversion As System.Windows.Forms.Label
    Friend WithEvents LLexisecho As System.Windows.Forms.LinkLabel
    Friend WithEvents GBone As System.Windows.Forms.GroupBox
    Friend WithEvents RBacl As System.Windows.Forms.RadioButton
    Friend WithEvents RBaccess As System.Windows.Forms.RadioButton
    Friend WithEvents RBsqlserver As System.Windows.Forms.RadioButton
    Friend WithEvents RBpostgres As System.Windows.Forms.RadioButton
    Friend WithEvents RBxml As System.Windows.Forms.RadioButton
    Friend WithEvents RBexcel As System.Windows.Forms.RadioButton
    Friend WithEvents RBodbc As System.Windows.Forms.RadioButton
    Friend WithEvents RBLflatfile As System.Windows.Forms.RadioButton
    Friend WithEvents TBparams As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LBexcelname As System.Windows.Forms.Label
    Friend WithEvents GBexcel As System.Windows.Forms.GroupBox
    Friend WithEvents LBworksheet As System.Windows.Forms.Label
    Friend WithEvents CMBworkbook As System.Windows.Forms.ComboBox
    Friend WithEvents CBexceltitles As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LBflatfilename As System.Windows.Forms.Label
    Friend WithEvents GBflatfileparameters As System.Windows.Forms.GroupBox
    Friend WithEvents TBtextqualifier As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TBother As System.Windows.Forms.TextBox
    Friend WithEvents RBother As System.Windows.Forms.RadioButton
    Friend WithEvents RBspace As System.Windows.Forms.RadioButton
    Friend WithEvents RBcomma As System.Windows.Forms.RadioButton
    Friend WithEvents RBsemicolon As System.Windows.Forms.RadioButton
    Friend WithEvents RBtab As System.Windows.Forms.RadioButton
    Friend WithEvents CBflatfiletitles As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LBtablename As System.Windows.Forms.Label
    Friend WithEvents GBtableorsql As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BTselectbefore As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GBcredentials As System.Windows.Forms.GroupBox
    Friend WithEvents TBpassword As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TBuserid As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMBdsn As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LBxmlfile As System.Windows.Forms.Label
    Friend WithEvents GBxmltest As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents LBpgtablename As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LBor As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each dialog is a separate instance, so each keeps its own filter, file name and directory
    ''' settings instead of sharing one set.
    ''' </summary>
    Friend WithEvents OFDflatfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFPexcelfile As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so that handler must not touch these controls directly.
    ''' ProgressChanged and RunWorkerCompleted are raised on the context that started the worker,
    ''' which is where control updates belong.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents OFDxml As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents OFDaccess As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDacldictionary As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDaclfilename As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while it is enabled. No
    ''' interval or enabled state is set in these declarations.
    ''' </summary>
    Friend WithEvents WarningTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' The box holds free text, so a starting line number read from it has to be parsed, and the
    ''' parse can fail on empty or non-numeric input.
    ''' </summary>
    Friend WithEvents TBflatfilestartsatline As System.Windows.Forms.TextBox
    Friend WithEvents LBflatfilestartsat As System.Windows.Forms.Label
#End Region

End Class
