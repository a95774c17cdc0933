''' <summary>
''' Lets the user edit the SQL that selects data for duplicate checking, kept in the connection of
''' the DupChecker passed to the constructor, which Load needs already set. Load copies that SQL
''' into the text box, and later edits enable the save button. Save and Test both first write the
''' trimmed text back and set the selection to own SQL. Save then empties the column lists, saves
''' settings, sets the table name and closes. Test opens a separate window with a preview grid.
''' </summary>
Public Class EnterSQL
    ''' <summary>
    ''' Starts True so that TextChanged, raised while Load fills the text box, does not enable
    ''' saving.
    ''' </summary>
    Private vl_init As Boolean = True
    Private vl_dupchecker As DupChecker
    Private Sub enter_sql_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        vl_init = True
        LBinfo.Text = "Enter SQL to select data for duplicate checking"
        TBsql.Text = vl_dupchecker.vl_connection.sql_text
        vl_init = False
    End Sub

    Private Sub TBsql_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBsql.TextChanged
        If vl_init = False Then
            GNBsavesettings.Enabled = True
        End If

    End Sub

    Private Sub BTupdate_Click(sender As System.Object, e As System.EventArgs) Handles GNBsavesettings.Click
        update_main()
        ' The column lists are emptied only after update_main has stored the new SQL, and before
        ' settings are saved and the table name is set.
        vl_dupchecker.vl_columns.Clear()
        vl_dupchecker.vl_displayed_columns.Clear()
        vl_dupchecker.save_settings()
        vl_dupchecker.set_odbc_table_name()
        Me.Close()

    End Sub
    Private Sub update_main()
        ' This dialog always sets the selection to own SQL ("S"); the source's type stays.
        vl_dupchecker.vl_connection.ODBC_type_selection = "S"c
        vl_dupchecker.vl_connection.sql_text = TBsql.Text.Trim
    End Sub
    Private Sub BTtestodbc_Click(sender As System.Object, e As System.EventArgs) Handles GNBtestodbc.Click
        update_main()
        ' Passes the connection's own type rather than the selection flag that update_main just
        ' set to "S".
        test_connection(vl_dupchecker.vl_connection.type)
    End Sub
    Private Sub test_connection(con_type As Char)
        Dim newForm As New Form
        Dim test_label As New Label
        test_label.Location = New System.Drawing.Point(20, 10)
        test_label.Width = 400
        test_label.Height = 40
        test_label.BackColor = Color.AliceBlue
        newForm.Text = "Show layout for SQL"
        newForm.Icon = Me.Icon
        Dim dGrid As New DataGridView
        dGrid.Location = New System.Drawing.Point(0, 70)
        dGrid.Width = 420
        Dim dtbl As New DataTable
        ' A type not listed here leaves the label empty, but the preview is still loaded.
        Select Case con_type
            Case "O"c
                test_label.Text = "ODBC connection for: " & vl_dupchecker.vl_connection.dsn.Trim
            Case "P"c
                test_label.Text = "Postgres (ODBC) " & vl_dupchecker.vl_connection.database
            Case "S"c
                test_label.Text = "MS SQL Server " & vl_dupchecker.vl_connection.database
            Case "A"c
                test_label.Text = "MS Access db " & vl_dupchecker.vl_connection.database
            Case "X"c
                test_label.Text = "XML"
            Case "F"c
                test_label.Text = "Flat FIle"
            Case "E"c
                test_label.Text = "EXCEL"
        End Select
        data_table_to_seltevan.get_data_backgroundp(vl_dupchecker.vl_connection, ToolStripProgressBar1, dtbl, 20, 2, True)
        ToolStripProgressBar1.Value = 0
        dGrid.DataSource = dtbl
        dGrid.ReadOnly = True
        dGrid.AutoSize = True
        dGrid.Invalidate()
        ' With fewer than three columns, for example two, Fill stretches them across the grid
        ' instead of leaving empty space.
        If dtbl.Columns.Count < 3 Then
            dGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        dGrid.Name = "DGodbc"
        newForm.Controls.Add(dGrid)
        newForm.AutoSize = True
        newForm.Controls.Add(test_label)
        ' The grid is found again by the name given to it above, so both must match.
        newForm.Controls("DGodbc").Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or _
                                           AnchorStyles.Right
        ' Show is modeless, so the preview can stay open while this dialog is still in use.
        newForm.Show()
    End Sub

    Private Sub BTcancel_Click(sender As System.Object, e As System.EventArgs) Handles GBcancel.Click
        Me.Close()
    End Sub
    Public Sub New(dc As DupChecker)
        InitializeComponent()
        vl_dupchecker = dc
    End Sub

    Private Sub GNBhelp_Click(sender As System.Object, e As System.EventArgs) Handles GNBhelp.Click
        vl_dupchecker.showhelp(vl_dupchecker.HelpProvider1, "Enter SQL.htm")
    End Sub

End Class
