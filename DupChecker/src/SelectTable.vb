' Lists the tables or views of the current connection so the user can pick one as the data source
' for the DupChecker passed in. The constructor sets the table-or-view mode and calls
' create_tables. create_tables loads the schema rows, trims them to catalog, schema and name,
' sorts them, binds them to the grid and preselects the row that matches the stored table name.
' Grid clicks and row selection go through set_table_name_logic, which writes the qualified name
' into the shared connection. The save button then stores the settings and closes the form.
Imports System.Data.Odbc
Imports System.Drawing
Public Class SelectTable
    Public tbls As New DataTable
    Dim checker As DupChecker
    Dim tabletype As String
    ''' <summary>
    ''' True only while the constructor runs, so that preselecting a row in create_tables does not
    ''' go through rowstatechanged and rewrite the table name or clear the columns.
    ''' </summary>
    Dim initialize As Boolean = True
    Public Sub New(ByVal dc As DupChecker, ByVal tb As String)

        ' This call is required by the designer.
        InitializeComponent()

        checker = dc
        tabletype = tb
        ' Any value other than "tables" puts the form in view mode.
        If tb = "tables" Then
            LBtbname.Text = "Select a table - click on row header to select"
            checker.vl_connection.ODBC_type_selection = "T"c
        Else
            LBtbname.Text = "Select a view - click on row header to select"
            checker.vl_connection.ODBC_type_selection = "V"c
        End If
        create_tables()
        initialize = False
    End Sub
    Sub create_tables()
        tbls.Clear()
        tbls.Columns.Clear()
        Me.SuspendLayout()
        ' The connection type picks the schema query; ODBC and ODBC pass-through share one. For
        ' "Q", "R" or any other type, tbls stays as the cleared table with no rows, so nothing is
        ' bound below.
        Select Case checker.vl_connection.type
            Case "O"c 'odbc
                tbls = seltevan_odbc.return_odbc_schema_tables(checker.vl_connection, tabletype)
            Case "P"c 'odbcpassthru
                tbls = seltevan_odbc.return_odbc_schema_tables(checker.vl_connection, tabletype)
            Case "S"c 'sql
                tbls = seltevan_odbc.return_ss_schema_tables(checker.vl_connection, tabletype)
            Case "A"c 'access
                tbls = seltevan_odbc.return_access_schema_tables(checker.vl_connection, tabletype)
            Case "Q"c 'plaintext
            Case "R"c
        End Select
        'select table or view name
        If tbls.Rows.Count > 0 AndAlso tbls.Columns.Count > 2 Then
            Dim db_schema_table As String
            ' Keeps only rows whose fourth column reads TABLE, BASE TABLE or VIEW; every other row
            ' is marked for removal.
            Dim p = From t In tbls Where t.Item(3).ToString <> "TABLE" And t.Item(3).ToString <> "BASE TABLE" And t.Item(3).ToString <> "VIEW"

            ' The rows are copied into a list before they are removed, because removing rows from
            ' tbls while the query still enumerates it would change the collection mid-loop.
            Dim remr As New List(Of DataRow)
            For Each dr As DataRow In p
                remr.Add(dr)
            Next
            For Each g As DataRow In remr
                tbls.Rows.Remove(g)
            Next
            'remove all but 1st 3 columns (db, schema, tab)
            If tbls.Columns.Count > 3 Then
                ' Extra columns are gathered first for the same reason, then removed, leaving
                ' columns 0 to 2.
                Dim remc As New List(Of DataColumn)
                For i As Integer = 0 To tbls.Columns.Count - 1
                    If i > 2 Then
                        remc.Add(tbls.Columns(i))
                    End If
                Next
                For Each dc As DataColumn In remc
                    tbls.Columns.Remove(dc)
                Next
            End If
            Dim v As DataView = New DataView(tbls)

            ' Sorts by catalog, then schema, then name. Brackets around each column name keep
            ' names with spaces valid in the sort expression.
            tbls.DefaultView.Sort = "[" & tbls.Columns(0).ColumnName & "],[" & tbls.Columns(1).ColumnName & "],[" & tbls.Columns(2).ColumnName & "]"
            v = tbls.DefaultView
            DataGridView1.DataSource = v
            BindingSource1.DataSource = v
            BindingSource1.AllowNew = False
            DataGridView1.AllowUserToAddRows = False
            ' The grid finally binds through BindingSource1, so the navigator and the grid share
            ' one position.
            DataGridView1.DataSource = BindingSource1
            BindingNavigator1.BindingSource = BindingSource1
            For Each c As DataGridViewColumn In DataGridView1.Columns
                c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Next

            ' Preselection runs only when the connection already holds a table name.
            If Not String.IsNullOrEmpty(checker.vl_connection.table_name) Then
                For Each r As DataGridViewRow In DataGridView1.Rows
                    ' With a blank schema the match uses the qualified table alone. Otherwise,
                    ' with qualifiers "[" and "]", the values db, dbo and Orders give
                    ' "dbo.[Orders]", the name set_table_name_logic stores.
                    If String.IsNullOrEmpty(r.Cells(1).Value.ToString) Then
                        db_schema_table = checker.vl_connection.table_qualifier_left & r.Cells(2).Value.ToString & checker.vl_connection.table_qualifier_right
                    Else
                        db_schema_table = r.Cells(1).Value.ToString & "." & checker.vl_connection.table_qualifier_left & r.Cells(2).Value.ToString & checker.vl_connection.table_qualifier_right
                    End If
                    If db_schema_table = checker.vl_connection.table_name Then
                        If checker.vl_connection.ODBC_type_selection = "T"c Then
                            GNBsavesettings.Text = "Set table as datasource: " & db_schema_table
                        Else
                            GNBsavesettings.Text = "Set view as datasource: " & db_schema_table
                        End If
                        ' Selecting the row raises RowStateChanged, but initialize is still True,
                        ' so the stored name and the column lists stay untouched.
                        r.Selected = True
                        BindingSource1.Position = r.Index
                        Exit For
                    End If
                Next
            End If
        End If
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Returns the trimmed text of the value, or a single space for DBNull.
    ''' </summary>
    Private Function replacenothingwithblank(ByVal inval As Object) As String
        Dim i As String
        If Not IsDBNull(inval) Then
            i = CStr(inval).Trim
        Else
            i = " "
        End If
        Return i
    End Function
    ''' <summary>
    ''' Reads the sender's name as a row index into tbls, the unsorted underlying table, and passes
    ''' that row's three values on. Names that are not numeric are ignored.
    ''' </summary>
    Private Sub tableselected(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctl As RadioButton = CType(sender, RadioButton)
        If IsNumeric(ctl.Name) Then
            Dim i As Integer = CInt(ctl.Name)
            set_table_name_logic(tbls.Rows(i).Item(0), tbls.Rows(i).Item(1), tbls.Rows(i).Item(2))
        End If
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A RowIndex of -1 means the column header was clicked, so nothing is selected.
        If e.RowIndex > -1 Then
            set_table_name_logic(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString)
        End If
    End Sub
    Private Sub rowstatechanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DataGridView1.RowStateChanged
        If Not initialize Then
            ' Only rows that have just become selected set the name; deselection events are
            ' ignored.
            If e.Row.Selected AndAlso e.Row.Index > -1 Then
                set_table_name_logic(e.Row.Cells(0).Value.ToString, e.Row.Cells(1).Value.ToString, e.Row.Cells(2).Value.ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds an auto-sized, transparent 8-point label with the given text, anchor and font style.
    ''' </summary>
    Public Function createlab(ByVal title As String, Optional ByVal asl As AnchorStyles = AnchorStyles.Left, Optional ByVal fs As FontStyle = FontStyle.Regular) As Label
        createlab = New Label
        Dim f As New Font("Microsoft Sans Serif", 8.0!, fs)
        createlab.Font = f
        createlab.Text = title
        createlab.AutoSize = True
        createlab.Anchor = asl
        createlab.Dock = DockStyle.None
        createlab.BackColor = Color.Transparent
        Return createlab
    End Function

    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs)
        ' Draw borders.
        Dim tableMain As TableLayoutPanel = CType(sender, TableLayoutPanel)
        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        ' Even rows are filled beige and odd rows white, inset by one pixel on each side.
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.Beige, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(Brushes.White, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        End If
    End Sub
    Private Sub BTsettable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        ' The mode is set again from tabletype, so the saved selection type matches this form even
        ' if other code changed it.
        If tabletype = "tables" Then
            checker.vl_connection.ODBC_type_selection = "T"c
        Else
            checker.vl_connection.ODBC_type_selection = "V"c
        End If
        ' The settings are saved first, then the column lists are emptied, and only then does the
        ' checker set the table name.
        checker.save_settings()
        checker.vl_columns.Clear()
        checker.vl_displayed_columns.Clear()
        checker.set_odbc_table_name()
        Me.Close()
    End Sub
    ''' <summary>
    ''' The db argument is not used. With a blank schema, the table "Orders" and backtick
    ''' qualifiers, the stored name is `Orders`.
    ''' </summary>
    Private Sub set_table_name_logic(ByVal db As String, ByVal schema As String, ByVal table As String)
        If Not String.IsNullOrEmpty(schema) Then
            checker.vl_connection.table_name = schema & "." & checker.vl_connection.table_qualifier_left & table & checker.vl_connection.table_qualifier_right
        Else
            checker.vl_connection.table_name = checker.vl_connection.table_qualifier_left & table & checker.vl_connection.table_qualifier_right
        End If
        If checker.vl_connection.ODBC_type_selection = "T"c Then
            GNBsavesettings.Text = "Set table as datasource: "
        Else
            GNBsavesettings.Text = "Set view as datasource: "
        End If
        GNBsavesettings.Text = GNBsavesettings.Text & checker.vl_connection.table_name
        GNBsavesettings.Visible = True
        ' The column list belongs to the previously chosen table, so it is cleared and the column
        ' description is reset for every new choice.
        checker.vl_columns.Clear()
        checker.reset_columns_description()
    End Sub
End Class
