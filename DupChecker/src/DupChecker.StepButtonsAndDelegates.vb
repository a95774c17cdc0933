' Declares the form's buttons and panels as WithEvents fields, along with three delegate
' signatures. Methods in other parts of this partial class can attach to these controls' events
' through Handles clauses, and those handlers follow whichever control instance is currently
' assigned to each field.
Imports System.Data.OleDb
Imports System.Windows
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO.IsolatedStorage
Imports System.Windows.Forms
Imports System.IO.File
Imports System.ServiceModel.Security


Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

#Region "AUTO GENERATED 12/12/2011"
    ''' <summary>
    ''' Each field stays Nothing until a control is assigned to it. Handles-based handlers attach at
    ''' that assignment and detach when the field is reassigned or set to Nothing.
    ''' </summary>
    Private WithEvents GNBaccesshelp As System.Windows.Forms.Button
    ''' <summary>
    ''' These are typed as plain Panel, so only standard Panel members are reachable through them.
    ''' </summary>
    Private WithEvents GradientPanel9 As System.Windows.Forms.Panel
    Private WithEvents GradientPanel11 As System.Windows.Forms.Panel
    Private WithEvents GNBaclselectfilename As System.Windows.Forms.Button
    Private WithEvents GNBacltest As System.Windows.Forms.Button
    Private WithEvents GNBaclhelp As System.Windows.Forms.Button
    Private WithEvents GNBaclpanel As System.Windows.Forms.Panel
    Private WithEvents GNBaclselectdictionary As System.Windows.Forms.Button
    Private WithEvents GNBselectcolumnshelp As System.Windows.Forms.Button
    Private WithEvents GNBselectcolumns As System.Windows.Forms.Button
    Private WithEvents GradientPanel2 As System.Windows.Forms.Panel
    Private WithEvents GNBWarning As System.Windows.Forms.Button
    Private WithEvents GNBminus10 As System.Windows.Forms.Button
    Private WithEvents GNBplusten As System.Windows.Forms.Button
    Private WithEvents GNBadvancedoptionshelp As System.Windows.Forms.Button
    Private WithEvents GNBadvancedoptions As System.Windows.Forms.Button
    Private WithEvents GNBBatchMode As System.Windows.Forms.Button
    Private WithEvents GNBbatchmodehelp As System.Windows.Forms.Button
    Private WithEvents GNBmanualsearchhelp As System.Windows.Forms.Button
    Private WithEvents GBmanualsearch As System.Windows.Forms.Button
    Private WithEvents GNBfindduplicateshelp As System.Windows.Forms.Button
    Private WithEvents GBfindduplicates As System.Windows.Forms.Button
    Private WithEvents GNBsavesettings As System.Windows.Forms.Button
    Private WithEvents GNBexitapp As System.Windows.Forms.Button
    Private WithEvents GNBactivatehelp As System.Windows.Forms.Button
    Private WithEvents GNBactivate As System.Windows.Forms.Button

#End Region


#Region "DELEGATES"
    ''' <summary>
    ''' This delegate takes a table-type string and returns a SelectTable. Control.Invoke returns
    ''' Object, so its result must be cast back to SelectTable.
    ''' </summary>
    Private Delegate Function delegate_show_tables_selector(ByVal tabletype As String) As SelectTable
    ''' <summary>
    ''' Same pattern with no argument, returning SelectColumns.
    ''' </summary>
    Private Delegate Function delegate_show_columns_selector() As SelectColumns
    ''' <summary>
    ''' Unlike the two selector delegates, this one is Public, so code outside this class can create
    ''' instances of it. It takes one message string and returns nothing.
    ''' </summary>
    Public Delegate Sub UpdateProgressDelegate(ByVal Message As String)
#End Region


End Class
