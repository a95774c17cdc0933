Option Strict Off

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Environment
Imports System.ServiceModel

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the Friend fields in DupChecker.vb, these are Private, so other code in the assembly cannot
    ''' reach these panels and buttons.
    ''' </summary>
    Private WithEvents GPwelcome As System.Windows.Forms.Panel
    ''' <summary>
    ''' WithEvents is what lets methods of this class attach to these controls through Handles
    ''' clauses, as the Click handlers for the select buttons below do.
    ''' </summary>
    Private WithEvents GradientPanel1 As System.Windows.Forms.Panel
    Private WithEvents GNBclear As System.Windows.Forms.Button
    Private WithEvents GNBexcelhelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its Click opens the Excel dialog preset with the current file name. Confirming a file
    ''' reloads the worksheet list. set_version enables this button only when the registration id is
    ''' positive.
    ''' </summary>
    Private WithEvents GNBselectexcel As System.Windows.Forms.Button
    Private WithEvents GNBflatfilehelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its Click opens the flat-file dialog. Confirming a file resets the delimiter to a comma and
    ''' treats the first row as titles.
    ''' </summary>
    Private WithEvents GNBselectflatfile As System.Windows.Forms.Button
    Private WithEvents GNBtestflatfile As System.Windows.Forms.Button
    Private WithEvents GNBodbchelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel3 As System.Windows.Forms.Panel
    Private WithEvents GNBselectodbcview As System.Windows.Forms.Button
    Private WithEvents GNBtestodbc As System.Windows.Forms.Button
    Private WithEvents GNBselecttable As System.Windows.Forms.Button
    Private WithEvents GNBhelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its Click opens the XML dialog preset with the current file name. Confirming a file shows
    ''' the test group and the next step.
    ''' </summary>
    Private WithEvents GNBselectxml As System.Windows.Forms.Button
    Private WithEvents GNBtestxmlconnection As System.Windows.Forms.Button
    Private WithEvents GNBgettingstartedhelp As System.Windows.Forms.Button
    Private WithEvents GNBpostgreshelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel5 As System.Windows.Forms.Panel
    Private WithEvents GNBpgselectview As System.Windows.Forms.Button
    Private WithEvents GNBpgselecttable As System.Windows.Forms.Button
    Private WithEvents GNBtestpostgresconnection As System.Windows.Forms.Button
    Private WithEvents GNBsqlserverhelp As System.Windows.Forms.Button
    Private WithEvents GradientPanel6 As System.Windows.Forms.Panel
    Private WithEvents GNBselectview As System.Windows.Forms.Button
    Private WithEvents GNBssselecttable As System.Windows.Forms.Button
    Private WithEvents GNBsstestconnection As System.Windows.Forms.Button
    Private WithEvents GradientPanel10 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The dialog this opens is preset from vl_connection.database, not file_name, because the
    ''' Access path is stored in the database field.
    ''' </summary>
    Private WithEvents GNBselectaccessdatabase As System.Windows.Forms.Button
    Private WithEvents GNBselectaccessview As System.Windows.Forms.Button
    Private WithEvents GNBaccesstest As System.Windows.Forms.Button
    Private WithEvents GNBselectaccesstable As System.Windows.Forms.Button

End Class
