' Manages the main form's data-source and column settings: it shows which table, view or SQL text
' is selected, rebuilds the column summary and search-text grid, and opens preview windows for
' each connection type. The state it shares is vl_connection, vl_columns and vl_displayed_columns,
' plus initial_load, which stops the grid from being redrawn while the screen is first filled.
' save_settings copies the typed search values into vl_columns before it serializes the connection
' and both column lists to the registry, so it has to run before the duplicate finder, the manual
' search or closing the column form. The table, view and column selector forms are built through
' delegate BeginInvoke while the UI thread animates the progress bar and calls DoEvents until
' construction finishes.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses further down can attach their Click
    ''' handlers.
    ''' </summary>
    Private WithEvents GNBtestexcel As System.Windows.Forms.Button
    Private WithEvents GBcancel As System.Windows.Forms.Button

    ''' <summary>
    ''' Updates the source labels on every connection tab from vl_connection: "V" and "T" show the
    ''' table name and "S" shows the SQL text. Outside the initial load, it also redraws the column
    ''' grid.
    ''' </summary>
    Sub set_odbc_table_name()

        'sets the label for the tables names.Input comes from Receiving connection class after table/view/sql is selected, results in the label of the main screen being changed
        If vl_connection.ODBC_type_selection = "V" AndAlso Not String.IsNullOrEmpty(vl_connection.table_name) Then
            LBtablename.Text = "View: " & vl_connection.table_name
            LBpgtablename.Text = "View: " & vl_connection.table_name
            LBsstablename.Text = "View: " & vl_connection.table_name
            LBaccesstablename.Text = "View: " & vl_connection.table_name
            GBtwo.Visible = True
            If initial_load = False Then
                reset_columns_description()
            End If
        ElseIf vl_connection.ODBC_type_selection = "T" AndAlso Not String.IsNullOrEmpty(vl_connection.table_name) Then
            LBtablename.Text = "Table: " & vl_connection.table_name
            LBpgtablename.Text = "Table: " & vl_connection.table_name
            LBsstablename.Text = "Table: " & vl_connection.table_name
            LBaccesstablename.Text = "Table: " & vl_connection.table_name
            GBtwo.Visible = True
            If initial_load = False Then
                reset_columns_description()
            End If
        ElseIf vl_connection.ODBC_type_selection = "S" AndAlso Not String.IsNullOrEmpty(vl_connection.sql_text) Then
            ' SQL text is flattened by removing CR, LF and tab characters, then cut to 65
            ' characters with "..." appended. For example, a 200-character query is shown as its
            ' first 65 characters plus "...", 68 in all. The Postgres and SQL Server labels below
            ' allow 100 characters.
            LBtablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 65) & "..."
            LBaccesstablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 65) & "..."
            LBpgtablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 100) & "..."
            LBsstablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 100) & "..."
            GBtwo.Visible = True
            If initial_load = False Then
                reset_columns_description()
            End If
        Else
            ' Only LBtablename is cleared here; the other three labels keep whatever text they
            ' last showed.
            LBtablename.Text = ""
        End If
    End Sub

    Private Sub GNBtestxmlconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestxmlconnection.Click
        test_connection("X")
    End Sub

    Private Sub GNBacltest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBacltest.Click
        test_connection("C")
    End Sub

    Private Sub GNBtestflatfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestflatfile.Click
        test_connection("F")
    End Sub

    Private Sub GNBtestexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestexcel.Click
        ' The worksheet's columns are loaded with the current column-titles checkbox setting
        ' before the preview window opens.
        seltevan_excel.return_excel_columns_background(vl_connection.file_name, vl_connection.worksheet, CBexceltitles.Checked, vl_connection.worksheet_columns, ToolStripProgressBar1)
        test_connection("E")
    End Sub

    ''' <summary>
    ''' Empties the column list and hides the column, search and Excel-test controls, so nothing
    ''' from the previous source stays on screen.
    ''' </summary>
    Sub reset_screen()
        vl_columns.Clear()
        GBthree.Visible = False
        GBfour.Visible = False
        GNBtestexcel.Visible = False
    End Sub

    ''' <summary>
    ''' Builds a separate top-most window that previews the current source's data in a read-only
    ''' grid. con_type only chooses the caption: "D", "Q" and "R", or any other code, leave it
    ''' empty.
    ''' </summary>
    Private Sub test_connection(ByVal con_type As Char)
        Dim frm_display As New System.Windows.Forms.Form
        Dim label As New Label
        label.Location = New Point(30, 5)
        label.AutoSize = True
        label.BackColor = Color.AliceBlue

        Dim DGodbc As New DataGridView
        ' The grid stays hidden, with its layout suspended, until the data is bound and sized, and
        ' is shown only after ResumeLayout.
        DGodbc.Visible = False
        DGodbc.SuspendLayout()

        DGodbc.Location = New Point(20, 70)

        DGodbc.AllowUserToAddRows = False
        Dim dt_odbc As New DataTable
        Select Case con_type
            Case "O"
                label.Text = "ODBC connection for: " & vl_connection.dsn.Trim
            Case "X"
                label.Text = "XML"
            Case "F"
                label.Text = "Flat FIle"
            Case "E"
                label.Text = "EXCEL" & vl_connection.file_name.Trim
            Case "S"
                label.Text = "MS SQL Server : " & vl_connection.database
            Case "P"
                label.Text = "Postgres (ODBC) " & vl_connection.database
            Case "C"
                label.Text = "ACL (.FIL)" & vl_connection.file_name.Trim
            Case "D"
            Case "Q"
            Case "R"
        End Select


        frm_display.Text = label.Text


        ' The data is fetched into dt_odbc on the calling thread, using ToolStripProgressBar1 for
        ' progress; the bar is reset once the call returns.
        data_table_to_seltevan.get_data_backgroundp(vl_connection, Me.ToolStripProgressBar1, dt_odbc, 20, 2, True)

        ToolStripProgressBar1.Value = 0


        DGodbc.DataSource = dt_odbc


        ' The table is bound a second time through a BindingSource, which replaces the direct
        ' DataTable binding made just above.
        Dim bs As New BindingSource
        bs.DataSource = dt_odbc
        DGodbc.DataSource = bs


        DGodbc.Update()
        DGodbc.ReadOnly = True
        DGodbc.AutoSize = True
        DGodbc.Invalidate()
        DGodbc.Name = "DGodbc"
        DGodbc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        frm_display.Icon = Me.Icon
        frm_display.Controls.Add(DGodbc)
        frm_display.Controls.Add(label)


        frm_display.Width = 400
        frm_display.Height = 400
        frm_display.AutoScroll = True


        frm_display.AutoSize = True
        ' With one or two columns the grid fills the window width; wider results keep their
        ' automatic column widths and the window scrolls.
        If dt_odbc.Columns.Count < 3 Then
            DGodbc.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If

        DGodbc.ResumeLayout()
        DGodbc.Visible = True
        frm_display.TopMost = True
        frm_display.Show()

    End Sub

    ''' <summary>
    ''' Stores the chosen worksheet. Unless the screen is still loading, it drops the existing
    ''' column and display selections, because they belong to the previous sheet.
    ''' </summary>
    Private Sub CMBworkbook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBworkbook.SelectedIndexChanged
        If Not CMBworkbook.SelectedItem Is Nothing Then

            vl_connection.worksheet = CMBworkbook.SelectedItem.ToString
            GBtwo.Visible = True
            GNBtestexcel.Visible = True
            If initial_load = False Then
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                LBselectedcolumns.Text = ""
                reset_columns_description()
            End If

            ' After the clear above this count is zero, so outside the initial load the column
            ' group is hidden until new columns are selected.
            If vl_columns.Count > 0 Then
                GBthree.Visible = True
            Else
                GBthree.Visible = False
            End If


        End If
    End Sub

    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        save_settings()
        MessageBox.Show("Connection settings saved!")
    End Sub

    ''' <summary>
    ''' Persists the connection and both column lists as XML strings under three registry values:
    ''' "_connection", "_columns" and "_disp_columns".
    ''' </summary>
    Sub save_settings()

        ' When the error log has more than ten entries, its first nine are removed; for example,
        ' 12 entries become 3.
        If error_log.Count > 10 Then error_log.RemoveRange(0, 9) 'reset error log if needed  
        ' This must come first: it copies the text boxes' search values into vl_columns, otherwise
        ' the old values would be saved.
        fill_selected_search_values()

        Dim writer As New System.IO.StringWriter()

        Dim serializer = New XmlSerializer(GetType(exisf040))
        serializer.Serialize(writer, vl_connection)

        Dim vl_reg As New registry
        vl_reg.write_registry_valye(CNSTregistryhive, "_connection", writer.ToString, False)

        ' The same List(Of columns) serializer is used for both lists, each written to its own
        ' StringWriter.
        Dim serializer1 As New XmlSerializer(GetType(List(Of columns)))
        Dim writer1 As New System.IO.StringWriter()


        serializer1.Serialize(writer1, vl_columns)

        vl_reg.write_registry_valye(CNSTregistryhive, "_columns", writer1.ToString, False)

        Dim writer2 As New System.IO.StringWriter()

        serializer1.Serialize(writer2, vl_displayed_columns)
        vl_reg.write_registry_valye(CNSTregistryhive, "_disp_columns", writer2.ToString, False)


    End Sub

    ''' <summary>
    ''' Runs through a delegate so that the SelectColumns constructor can execute while the caller
    ''' keeps the UI responsive.
    ''' </summary>
    Private Function show_columns_selector() As SelectColumns
        Return New SelectColumns(Me)
    End Function

    Private Sub BTselectcolumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectcolumns.Click


        Dim delegate_selector As New delegate_show_columns_selector(AddressOf show_columns_selector)
        ' BeginInvoke runs the constructor on a thread-pool thread. The loop below keeps the UI
        ' alive with DoEvents and moves the bar up 10 every 120 ms, wrapping from 100 back to 10,
        ' which gives a cycle of about 1.2 seconds.
        Dim responce As IAsyncResult = delegate_selector.BeginInvoke(Nothing, Nothing)
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = 100

        Do While responce.IsCompleted = False
            System.Threading.Thread.Sleep(120)
            If ToolStripProgressBar1.Value = 100 Then
                ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.Value += 10
            My.Application.DoEvents()
        Loop

        ToolStripProgressBar1.Value = 0


        ' EndInvoke returns the constructed form once IsCompleted is true, and the wait handle is
        ' closed because it is not needed again.
        Dim frm_columns As SelectColumns = delegate_selector.EndInvoke(responce)
        responce.AsyncWaitHandle.Close()

        frm_columns.TopMost = True
        frm_columns.Show()
    End Sub

    Private Function show_tables_selector(ByVal tabletype As String) As SelectTable
        'get a dataset with all tables in it
        Return New SelectTable(Me, tabletype)
    End Function

    ''' <summary>
    ''' The ODBC, Access and Postgres view buttons all go through the shared view-selection handler.
    ''' </summary>
    Private Sub GNBselectodbcview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectodbcview.Click
        GNBselectview_Click(sender, e)
    End Sub

    Private Sub GNBselectaccessview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectaccessview.Click
        GNBselectview_Click(sender, e)
    End Sub

    Private Sub GNBpgselectview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBpgselectview.Click
        GNBselectview_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the table selector in "views" mode. number_of_tables is reset to zero so that this
    ''' load starts its count fresh; the wait loop reads it to show progress.
    ''' </summary>
    Private Sub GNBselectview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectview.Click
        number_of_tables = 0
        Dim delegate_selector As New delegate_show_tables_selector(AddressOf show_tables_selector)
        Dim responce As IAsyncResult = delegate_selector.BeginInvoke("views", Nothing, Nothing)
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = 100
        ToolStripStatusLabel1.Text = "Loading views..."

        My.Application.DoEvents()
        Dim number_of_tables_displayed As Integer = 0
        Do While responce.IsCompleted = False
            System.Threading.Thread.Sleep(120)
            If Me.ToolStripProgressBar1.Value = 100 Then
                Me.ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.Value += 10

            '1 eventu e total cumulative number
            If number_of_tables > 0 AndAlso number_of_tables_displayed < number_of_tables Then
                ToolStripStatusLabel1.Text = "Number of views loaded: " & number_of_tables.ToString
                number_of_tables_displayed = number_of_tables + 100
            End If

            My.Application.DoEvents()
        Loop

        ToolStripProgressBar1.Value = 0


        Dim frm_select As SelectTable = delegate_selector.EndInvoke(responce)
        responce.AsyncWaitHandle.Close()
        ToolStripStatusLabel1.Text = ""
        frm_select.TopMost = True
        frm_select.Show()
    End Sub


    Private Sub GNBssselecttable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBssselecttable.Click
        selecttable_Click(sender, e)
    End Sub


    Private Sub GNBselectaccesstable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectaccesstable.Click
        selecttable_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same flow as the view selector, but in "tables" mode; the SQL Server and Access table
    ''' buttons route here as well.
    ''' </summary>
    Private Sub selecttable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselecttable.Click
        number_of_tables = 0
        Dim delegate_selector As New delegate_show_tables_selector(AddressOf show_tables_selector)
        Dim responce As IAsyncResult = delegate_selector.BeginInvoke("tables", Nothing, Nothing)
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = 100
        ToolStripStatusLabel1.Text = "Loading tables..."
        Dim number_of_tables_displayed As Integer = 0
        My.Application.DoEvents()

        Do While responce.IsCompleted = False
            System.Threading.Thread.Sleep(120)
            If Me.ToolStripProgressBar1.Value = 100 Then
                Me.ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.Value += 10
            '1 eventu e total cumulative number
            If number_of_tables > 0 AndAlso number_of_tables_displayed < number_of_tables Then
                ToolStripStatusLabel1.Text = "Number of tables loaded: " & number_of_tables.ToString
                number_of_tables_displayed = number_of_tables + 100
            End If
            ' This check runs on every tick while the count is above zero, so here the count text
            ' is refreshed every 120 ms whatever the throttle above has set.
            If number_of_tables > 0 Then
                ToolStripStatusLabel1.Text = "Number of tables loaded: " & number_of_tables.ToString
            End If
            My.Application.DoEvents()
        Loop

        ToolStripProgressBar1.Value = 0


        Dim frm_select As SelectTable = delegate_selector.EndInvoke(responce)
        responce.AsyncWaitHandle.Close()
        ToolStripStatusLabel1.Text = ""
        frm_select.TopMost = True
        frm_select.Show()
    End Sub

    Private Sub BTtestodbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestodbc.Click
        ' The preview window's caption is taken from the connection's own type code rather than a
        ' fixed one.
        test_connection(vl_connection.type)
    End Sub

    ''' <summary>
    ''' Sets every row checkbox in the sender's TableLayoutPanel to the sender's state. Rows are
    ''' found through control names built from the row index, so each row from 0 to RowCount - 1
    ''' needs a "columnname" label and a "&lt;index&gt;;&lt;label text&gt;" checkbox.
    ''' </summary>
    Sub select_deselect_all_displayed_columns(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CB As CheckBox = sender
        ' vl_displayed_columns is emptied before the boxes change, so the list is rebuilt from
        ' whatever handles the changes of those checkboxes.
        vl_displayed_columns.Clear()

        Dim tempTLP As TableLayoutPanel = CB.Parent


        For i As Integer = 0 To tempTLP.RowCount - 1
            Dim label As Label = tempTLP.Controls(i.ToString + "columnname")
            Dim TB As TextBox = tempTLP.Controls(i.ToString + "match")
            Dim cb2 As CheckBox = tempTLP.Controls(i.ToString + ";" + label.Text)
            cb2.Checked = CB.Checked
        Next

    End Sub

    ''' <summary>
    ''' Walks up from the clicked button through its TableLayoutPanel and Panel to the owning form.
    ''' This depends on that exact nesting: any other parent chain makes one of the casts fail.
    ''' </summary>
    Private Sub BTsavecolumnsandcontinue(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim BT As Button = sender
        Dim TLP As TableLayoutPanel = BT.Parent
        Dim pl As Panel = TLP.Parent
        Dim frm As Form = pl.Parent
        save_settings()
        frm.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the header row and one label and text-box row for each searchable column, and
    ''' writes the textual summary of all column conditions into LBselectedcolumns. With no columns,
    ''' it hides the groups instead.
    ''' </summary>
    Sub reset_columns_description()
        'redraw column description table in up screen description panel.
        ' first clear controls

        If vl_columns.Count > 0 Then

            LBselectedcolumns.Text = ""
            TLPselect.Visible = False

            TLPselect.SuspendLayout()
            TLPselect.RowStyles.Clear()

            ' The controls of the last redraw are disposed, with the header labels' font.
            For Each old_control As Control In TLPselect.Controls.Cast(Of Control).ToList()
                If old_control.Font IsNot TLPselect.Font Then old_control.Font.Dispose()
                old_control.Dispose()
            Next
            TLPselect.Controls.Clear()
            TLPselect.ColumnCount = 2
            TLPselect.RowCount = vl_columns.Count

            ' Paints alternating row backgrounds through TableMain_CellPaint.
            AddHandler TLPselect.CellPaint, AddressOf TableMain_CellPaint

            Dim LBheader1 As New Label
            LBheader1.Text = "Column Name"
            LBheader1.AutoSize = True
            LBheader1.Anchor = AnchorStyles.Left
            LBheader1.Dock = DockStyle.None
            LBheader1.BackColor = Color.Transparent
            Dim fontsmall As New Font("Microsoft Sans Serif", 6, FontStyle.Bold)
            Dim fontbig As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
            LBheader1.Font = fontbig
            Dim LBheader2 As New Label
            LBheader2.BackColor = Color.Transparent
            LBheader2.Text = "Manual Search text"
            LBheader2.AutoSize = True
            LBheader2.Anchor = AnchorStyles.Left
            LBheader2.Dock = DockStyle.None
            LBheader2.Font = fontbig
            TLPselect.Controls.Add(LBheader1, 0, 0)
            TLPselect.Controls.Add(LBheader2, 1, 0)
            Dim count_columns As Integer = 1
            Dim temp_string As String = ""
            Me.Height = defaultHeight
            ' Each column adds one summary term: a filter value gives "X MATCHES 'v'"; otherwise,
            ' for a column that is not filter-only, match_only gives "MATCH X ONLY" and the
            ' default is "SEARCH X". Only columns that are not filter-only get a grid row.
            For Each col As columns In vl_columns
                temp_string = ""

                If Not String.IsNullOrEmpty(col.filter_value) Then
                    temp_string = String.Format("{0} MATCHES '{1}'", col.col_name, col.filter_value)
                Else
                    If col.filter_only = False Then
                        If col.match_only = False Then
                            temp_string = String.Format("SEARCH {0}", col.col_name)
                        Else
                            temp_string = String.Format("MATCH {0} ONLY", col.col_name.Trim)
                        End If
                    End If
                End If
                ' Terms are joined with " AND " only after the first one, so the summary has no
                ' leading separator. A filter-only column without a filter value adds no term.
                If Not String.IsNullOrEmpty(LBselectedcolumns.Text) AndAlso temp_string <> "" Then LBselectedcolumns.Text = LBselectedcolumns.Text & " AND "
                LBselectedcolumns.Text = LBselectedcolumns.Text & temp_string

                If col.filter_only = False Then
                    LBselectedcolumns.BackColor = Color.Transparent
                    Dim LB As New Label
                    LB.Text = col.col_name
                    LB.BackColor = Color.Transparent
                    TLPselect.Controls.Add(LB, 0, count_columns)
                    LB.Anchor = AnchorStyles.Left
                    LB.Dock = DockStyle.None
                    LB.AutoSize = True

                    Dim TB2 As New Windows.Forms.TextBox
                    TB2.Anchor = AnchorStyles.Left
                    ' The text box is named "<row>TBselect", with rows starting at 1 after the
                    ' header; fill_selected_search_values finds the boxes by these names.
                    TB2.Name = count_columns.ToString + "TBselect"
                    TB2.Width = 250
                    TLPselect.Controls.Add(TB2, 1, count_columns)
                    TB2.Text = col.search_value
                    count_columns = count_columns + 1
                End If

            Next
            TLPselect.ResumeLayout(True)
            TLPselect.Visible = True
            ' For more than two searchable rows the form grows by the average row height times the
            ' extra rows. For example, count_columns 6 with a panel height of 180 adds 180 / 6 × 3
            ' = 90 pixels. A failure in this calculation is ignored.
            If count_columns > 3 Then
                Try
                    Me.Height = Me.Height + CInt((TLPselect.Height / (count_columns)) * (count_columns - 3))

                Catch
                End Try
            End If

            GBthree.Visible = True
            GBfour.Visible = True
        Else
            GBthree.Visible = False
            GBfour.Visible = False
            LBselectedcolumns.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the slider value into the text box and the connection, and flags every column as
    ''' changed.
    ''' </summary>
    Private Sub TrBtrackbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrBtrackbar.Scroll
        TBvalue.Text = TrBtrackbar.Value.ToString
        vl_connection.trackball_field = TrBtrackbar.Value
        For Each col As columns In vl_columns
            col.changed = True
        Next
    End Sub


    ''' <summary>
    ''' Copies each visible search box back into its column, in the same order
    ''' reset_columns_description created the boxes in.
    ''' </summary>
    Sub fill_selected_search_values()
        'actively fill components column search values, to prepare values for saving
        Dim count_columns As Integer = 1
        ' Only columns that are not filter-only have a search box, numbered as
        ' reset_columns_description numbers them.
        For Each col As columns In vl_columns.Where(Function(c) c.filter_only = False)
            ' A missing box leaves that column's stored value as it was. The counter still
            ' advances, so later columns stay aligned with their boxes.
            Try
                Dim TB As TextBox = Me.TLPselect.Controls.Item(count_columns.ToString + "TBselect")
                col.search_value = TB.Text
            Catch ex As Exception

            End Try
            count_columns = count_columns + 1
        Next

    End Sub

    ''' <summary>
    ''' Paints even rows, the header included, beige and odd rows white, inset by one pixel on each
    ''' side. The outline drawn first uses a transparent pen, so it shows nothing.
    ''' </summary>
    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As TableLayoutCellPaintEventArgs)
        Dim tableMain As TableLayoutPanel = sender
        Dim g As Graphics = e.Graphics
        g.DrawRectangle(System.Drawing.Pens.Transparent, _
          e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, _
          e.CellBounds.Width - 2, e.CellBounds.Height - 2)

        If (e.Row Mod 2 = 0) Then
            g.FillRectangle(System.Drawing.Brushes.Beige, _
              e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, _
              e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(System.Drawing.Brushes.White, _
              e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, _
              e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        End If

    End Sub

    ''' <summary>
    ''' Looks for an open form by its Name; if found, it restores and activates it and returns True,
    ''' so the caller does not open a second instance.
    ''' </summary>
    Private Function activate_form(ByVal formname As String) As Boolean

        For Each frm As Form In My.Application.OpenForms
            If frm.Name = formname Then
                'activate if found
                frm.WindowState = FormWindowState.Normal
                frm.Activate()
                Return True
            End If
        Next
        Return False

    End Function

    Private Sub close_forms()
        'closes all forms except splashscreen and mainform
        For count_pforms As Integer = My.Application.OpenForms.Count - 1 To 1 Step -1
            If My.Application.OpenForms.Item(count_pforms).Name <> "Splashscreen" And My.Application.OpenForms.Item(count_pforms).Name <> "DupChecker" Then
                My.Application.OpenForms.Item(count_pforms).Close()
            End If
        Next
    End Sub

    Private Sub BTadvancedoptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBadvancedoptions.Click
        If activate_form("AdvancedOptions") Then Return
        Dim myNewForm As AdvancedOptions = New AdvancedOptions(Me)
        myNewForm.Show()
    End Sub

    ''' <summary>
    ''' Settings are saved before the duplicate finder opens, even if an existing instance is only
    ''' brought to the front.
    ''' </summary>
    Private Sub GBfindduplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBfindduplicates.Click

        save_settings()
        If activate_form("FindDuplicates") Then Return
        Dim myNewfrm As FindDuplicates = New FindDuplicates(Me)
        myNewfrm.Show()
    End Sub

    Private Sub GBmanualsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBmanualsearch.Click

        ' A search still running keeps its results; the click is ignored.
        If BackgroundWorker1.IsBusy Then Exit Sub
        save_settings()
        Dim searchanywithsearchvalue As Boolean = True
        ' Among the searchable columns, the flag ends up True if any of them has an empty search
        ' value, since the loop stops at the first one. It also stays True when there are no
        ' searchable columns, so the confirmation prompt is shown.
        For Each col In (From coll In Me.vl_columns Where coll.filter_only = False)
            If String.IsNullOrEmpty(col.search_value) Then
                searchanywithsearchvalue = True
                Exit For
            Else
                searchanywithsearchvalue = False
            End If
        Next

        If searchanywithsearchvalue AndAlso MessageBox.Show("This option uses manually entered search values. You have not entered any, are you sure you want to continue?", "Continue", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The cancel button is shown before the background search starts.
        GBcancel.Visible = True
        ' Results from an earlier search are cleared before the worker starts.
        global_res.Clear()
        BackgroundWorker1.RunWorkerAsync()
    End Sub

End Class
