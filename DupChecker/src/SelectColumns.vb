' Builds a dialog that lists the columns of the current data source in a TableLayoutPanel and
' edits two lists held on the dupchecer object: vl_columns (search, match-only and filter-pattern
' settings) and vl_displayed_columns (output columns). The constructor reads the source's columns
' through data_table_to_seltevan.get_data and creates one row of controls per column, naming each
' control with the column index, a separator character and the trimmed column name. Each click or
' text handler parses that name back, finds the other controls of the same row by rebuilding their
' names, and adds, changes or removes the matching list entry before calling
' dupchecer.reset_columns_description. The initload flag is raised while the screen is built and
' while handlers clear filter boxes, so the text handler ignores text set by code; the save button
' calls dupchecer.save_settings and closes the form.
Imports System.Drawing
Imports excel = Microsoft.Office.Interop.Excel


Public Class SelectColumns
    ''' <summary>
    ''' Object passed to the constructor whose vl_connection is read and whose vl_columns and
    ''' vl_displayed_columns lists every handler changes in place.
    ''' </summary>
    Private dupchecer As DupChecker
    ''' <summary>
    ''' While True, tbselectcolumn_TextChanged does nothing; it starts True so that filter boxes
    ''' filled during construction do not write entries back.
    ''' </summary>
    Private initload As Boolean = True
    ''' <summary>
    ''' Only the columns of this table are used: their order gives the index stored as col_number,
    ''' and their trimmed names give col_name.
    ''' </summary>
    Private ds As DataTable = New DataTable
    Public Sub New(ByVal indupchecer As DupChecker)

        ' This call is required by the designer.
        InitializeComponent()
        dupchecer = indupchecer
        ' Add any initialization after the InitializeComponent() call.
        initload = True
        ' initscreen runs between the two initload assignments, so the TextChanged events raised
        ' when saved filter values are put into the boxes are ignored.
        initscreen()
        initload = False
    End Sub

    Private Sub initscreen()

        Me.TLPselect.Visible = False
        Me.TLPselect.SuspendLayout()
        Me.LBtitle.Text = "Select Columns for matching"
        ' The title is chosen by the connection type code; any other code keeps the default title.
        ' For the Excel case the worksheet's columns are also refreshed on vl_connection before
        ' get_data reads the source.
        Select Case dupchecer.vl_connection.type
            Case "O"
                LBtitle.Text = "ODBC connection for: " & dupchecer.vl_connection.dsn.Trim
            Case "X"
                LBtitle.Text = "XML" & dupchecer.vl_connection.file_name.Trim
            Case "F"
                LBtitle.Text = "Flat FIle" & dupchecer.vl_connection.file_name.Trim
            Case "E"
                LBtitle.Text = "EXCEL: " & dupchecer.vl_connection.file_name.Trim
                dupchecer.vl_connection.worksheet_columns = seltevan_excel.return_excel_columns(dupchecer.vl_connection.file_name, dupchecer.vl_connection.worksheet)
            Case "A"
                LBtitle.Text = "MS Access: " & dupchecer.vl_connection.database.Trim
            Case "S"
                LBtitle.Text = "Sql Server: " & dupchecer.vl_connection.database.Trim
        End Select


        ds = data_table_to_seltevan.get_data(dupchecer.vl_connection, 2, 2, True)


        AddHandler TLPselect.CellPaint, AddressOf TableMain_CellPaint
        TLPselect.RowStyles.Clear()
        TLPselect.Controls.Clear()
        ' Grid layout: column 0 holds the name label, 1 Search, 2 Output, 3 Match Only and 4 the
        ' filter pattern; row 0 holds headers, row 1 only the select-all Output box, and data
        ' column i sits in row i + 2.
        TLPselect.ColumnCount = 5
        TLPselect.CellBorderStyle = TableLayoutPanelCellBorderStyle.None

        Dim labelCLMN2 As New Label()
        labelCLMN2.Text = "Output"

        labelCLMN2.AutoSize = True
        labelCLMN2.Anchor = AnchorStyles.None

        Dim labelCLMN1 As New Label()
        labelCLMN1.Text = "Select" & vbCrLf & "Search" & vbCrLf & "Column"

        labelCLMN1.AutoSize = True
        labelCLMN1.Anchor = AnchorStyles.None
        labelCLMN1.Dock = DockStyle.None
        labelCLMN1.Width = 50

        Dim labelCLMN0 As New Label()
        labelCLMN0.Text = "Column Name"
        Dim dp As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim c1 As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        labelCLMN0.Font = dp
        labelCLMN1.Font = c1
        labelCLMN2.Font = dp

        Dim all_displayed_unselect_box As New CheckBox
        all_displayed_unselect_box.Anchor = AnchorStyles.None
        all_displayed_unselect_box.Dock = DockStyle.None
        all_displayed_unselect_box.AutoSize = True
        AddHandler all_displayed_unselect_box.Click, AddressOf dupchecer.select_deselect_all_displayed_columns
        ' A missing or empty vl_displayed_columns means every column is output, so the header box
        ' then starts ticked.
        If dupchecer.vl_displayed_columns Is Nothing Or (Not dupchecer.vl_displayed_columns Is Nothing AndAlso dupchecer.vl_displayed_columns.Count < 1) Then
            all_displayed_unselect_box.Checked = True
        End If

        labelCLMN0.Anchor = AnchorStyles.None
        labelCLMN0.AutoSize = True

        Dim labelCLMN4 As New Label()
        labelCLMN4.Text = "Select filter pattern"
        labelCLMN4.Anchor = AnchorStyles.Left
        labelCLMN4.Dock = DockStyle.None
        labelCLMN4.Font = dp
        labelCLMN4.AutoSize = True
        labelCLMN4.Width = 100
        Dim labelCLMN5 As New Label()
        labelCLMN5.Text = "Match Only"
        labelCLMN5.Anchor = AnchorStyles.Left
        labelCLMN5.Dock = DockStyle.None
        labelCLMN5.AutoSize = True
        labelCLMN5.Font = dp
        TLPselect.Controls.Add(labelCLMN1, 1, 0)
        TLPselect.Controls.Add(labelCLMN2, 2, 0)
        TLPselect.Controls.Add(labelCLMN0, 0, 0)

        TLPselect.Controls.Add(all_displayed_unselect_box, 2, 1)

        TLPselect.Controls.Add(labelCLMN5, 3, 0)
        TLPselect.Controls.Add(labelCLMN4, 4, 0)
        For i As Integer = 0 To ds.Columns.Count - 1

            Dim CBcolumn As New CheckBox
            CBcolumn.Width = 50
            ' Key format: column 3 named " City " gives "3:City"; the same row uses ";" for
            ' Output, "|" for Match Only, "+" for the filter box and "columnname" for the label.
            ' Handlers rebuild these keys to find sibling controls, so all of them must stay in
            ' step.
            CBcolumn.Name = i.ToString & ":" & ds.Columns(i).ColumnName.Trim
            ' A blank column name leaves the box disabled, so no entry can be created for that
            ' column by clicking.
            If String.IsNullOrEmpty(ds.Columns(i).ColumnName.Trim) Then
                CBcolumn.Enabled = False
            End If

            ' An entry counts only when both its index and its trimmed name match, so a saved
            ' entry whose name differs from the source column at that index shows unticked.
            If Not dupchecer.vl_columns Is Nothing AndAlso dupchecer.vl_columns.Any(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim() And p.filter_only = False) Then
                CBcolumn.Checked = True
            End If
            AddHandler CBcolumn.Click, AddressOf CBcolumnchecked
            CBcolumn.Dock = DockStyle.None

            CBcolumn.Anchor = AnchorStyles.None
            CBcolumn.AutoSize = True
            TLPselect.Controls.Add(CBcolumn, 1, i + 2)

            Dim CBshow As New Label()

            Dim shwcolumn As New CheckBox
            shwcolumn.Name = i.ToString & ";" & ds.Columns(i).ColumnName.Trim
            If String.IsNullOrEmpty(ds.Columns(i).ColumnName.Trim) Then
                shwcolumn.Enabled = False
            End If
            ' Ticked when the output list is missing or empty (meaning all columns are output) or
            ' holds an entry with this index and name.
            If dupchecer.vl_displayed_columns Is Nothing Or (Not dupchecer.vl_displayed_columns Is Nothing AndAlso dupchecer.vl_displayed_columns.Count = 0) Or (Not dupchecer.vl_displayed_columns Is Nothing AndAlso dupchecer.vl_displayed_columns.Any(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim())) Then
                shwcolumn.Checked = True
            End If
            shwcolumn.Dock = DockStyle.None
            shwcolumn.Anchor = AnchorStyles.None
            shwcolumn.AutoSize = True

            AddHandler shwcolumn.Click, AddressOf CBdisp_columnchecked
            TLPselect.Controls.Add(shwcolumn, 2, i + 2)

            CBshow.Text = ds.Columns(i).ColumnName.Trim
            CBshow.Anchor = AnchorStyles.Left
            CBshow.AutoSize = True
            CBshow.Dock = DockStyle.None
            CBshow.BackColor = Color.Transparent
            CBshow.Name = i.ToString & "columnname"
            TLPselect.Controls.Add(CBshow, 0, i + 2)


            Dim CBMatchonly As New CheckBox
            CBMatchonly.Name = i.ToString & "|" & ds.Columns(i).ColumnName.Trim
            If String.IsNullOrEmpty(ds.Columns(i).ColumnName.Trim) Then
                CBMatchonly.Enabled = False
            End If
            If dupchecer.vl_displayed_columns Is Nothing Or (Not dupchecer.vl_displayed_columns Is Nothing AndAlso dupchecer.vl_displayed_columns.Count = 0) Or (Not dupchecer.vl_displayed_columns Is Nothing AndAlso dupchecer.vl_displayed_columns.Any(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim())) Then
                CBMatchonly.Checked = True
            End If
            CBMatchonly.Dock = DockStyle.None
            CBMatchonly.Anchor = AnchorStyles.None
            CBMatchonly.AutoSize = True

            CBMatchonly.Checked = False
            ' The box ends up ticked only when vl_columns holds a match_only entry for this index
            ' and name.
            If Not dupchecer.vl_columns Is Nothing AndAlso dupchecer.vl_columns.Any(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim() And p.match_only = True) Then
                CBMatchonly.Checked = True
            Else
                CBMatchonly.Checked = False
            End If
            AddHandler CBMatchonly.Click, AddressOf CBdisp_match_only_columnchecked

            TLPselect.Controls.Add(CBMatchonly, 3, i + 2)


            Dim tbselectcolumn As New TextBox

            AddHandler tbselectcolumn.TextChanged, AddressOf tbselectcolumn_TextChanged
            tbselectcolumn.Dock = DockStyle.None
            tbselectcolumn.Anchor = AnchorStyles.Right Or AnchorStyles.Left
            tbselectcolumn.Name = i.ToString & "+" & ds.Columns(i).ColumnName.Trim
            ' Prefills the pattern from the first entry for this column, whether search or
            ' filter-only; initload is True here, so the text handler does not fire back.
            If Not dupchecer.vl_columns Is Nothing AndAlso dupchecer.vl_columns.Any(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim()) Then

                tbselectcolumn.Text = dupchecer.vl_columns.First(Function(p) p.col_number = i And p.col_name = ds.Columns(i).ColumnName.Trim()).filter_value
            End If

            TLPselect.Controls.Add(tbselectcolumn, 4, i + 2)

            TLPselect.RowCount = i + 1
        Next

        ' The panel stays hidden with layout suspended until every row is added, then is laid out
        ' once and shown.
        TLPselect.ResumeLayout(True)
        TLPselect.Visible = True


        TopMost = True
        ' Forces a full collection and waits for pending finalizers; the same three calls follow
        ' saving and closing.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Keeps a column's filter_value in step with its pattern box. An existing entry gets the new
    ''' text; if the column is not ticked for search, the entry becomes filter-only and is removed
    ''' once its text is empty. With no entry, a filter-only one is added. Assumes vl_columns is not
    ''' Nothing.
    ''' </summary>
    Private Sub tbselectcolumn_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not initload Then
            Dim tbhere As TextBox = CType(sender, TextBox)
            Dim singlecolum As New columns
            ' Mid is 1-based, so for the name "12+Zip" IndexOf("+") is 2, the first two characters
            ' give "12", and reading from position 4 gives "Zip".
            singlecolum.col_number = CType(Mid(tbhere.Name, 1, tbhere.Name.IndexOf("+")), Integer)
            singlecolum.col_name = Mid(tbhere.Name, (tbhere.Name.IndexOf("+") + 2), Len(tbhere.Name))
            ' ControlCollection looks the control up by Name, so this finds the Search box of the
            ' same row.
            Dim chkb_shown As CheckBox = CType(tbhere.Parent.Controls(singlecolum.col_number.ToString & ":" & singlecolum.col_name), CheckBox)
            ' SingleOrDefault throws if two entries share this index and name.
            Dim previously_filtered_columns = dupchecer.vl_columns.SingleOrDefault(Function(p) p.col_name = singlecolum.col_name And p.col_number = singlecolum.col_number)
            If Not previously_filtered_columns Is Nothing Then
                previously_filtered_columns.filter_value = tbhere.Text
                If chkb_shown.Checked = False Then
                    previously_filtered_columns.filter_only = True
                    If String.IsNullOrEmpty(previously_filtered_columns.filter_value) Then
                        dupchecer.vl_columns.Remove(previously_filtered_columns)
                        ' The removed entry takes its changed flag with it: the others carry it,
                        ' so the next search reloads the rows it filtered out.
                        dupchecer.vl_columns.ForEach(Sub(c) c.changed = True)
                    End If
                End If
            Else
                ' Its other flags are left unset here; only index, name, filter_only and the typed
                ' text are filled in.
                Dim newcolumn As New columns
                newcolumn.col_name = singlecolum.col_name
                newcolumn.col_number = singlecolum.col_number
                newcolumn.filter_only = True
                newcolumn.filter_value = tbhere.Text
                dupchecer.vl_columns.Add(newcolumn)

            End If
            dupchecer.reset_columns_description()
        End If
    End Sub
    ''' <summary>
    ''' Handles a click on a Match Only box. Ticking makes the column a match-only search column
    ''' (adding it if needed) and ticks its Search box; unticking only clears match_only on an
    ''' existing entry. initload is raised for the whole handler so clearing the filter box does not
    ''' reach tbselectcolumn_TextChanged.
    ''' </summary>
    Sub CBdisp_match_only_columnchecked(ByVal sender As Object, ByVal e As EventArgs)
        initload = True
        dupchecer.fill_selected_search_values()


        Dim cbhere As CheckBox = CType(sender, CheckBox)

        Dim selectedcolumn As New columns


        selectedcolumn.col_number = CType(Mid(cbhere.Name, 1, cbhere.Name.IndexOf("|")), Integer)
        selectedcolumn.col_name = Mid(cbhere.Name, (cbhere.Name.IndexOf("|") + 2), Len(cbhere.Name))
        selectedcolumn.ignore_case = True
        ' The trigram flag is read from the My.Forms default DupChecker instance, not from the
        ' dupchecer field; it picks 0 or 1 as the starting character count.
        If My.Forms.DupChecker.vl_connection.trigram = True Then
            selectedcolumn.number_of_matching_caracters = 0
        Else
            selectedcolumn.number_of_matching_caracters = 1
        End If

        selectedcolumn.remove_consecutive_blanks = True
        selectedcolumn.remove_punctuation = True
        selectedcolumn.filter_only = False
        Dim partable As TableLayoutPanel = CType(cbhere.Parent, TableLayoutPanel)
        ' Both lookups rebuild sibling keys: "+" finds this row's filter box and ":" its Search
        ' box.
        Dim searchtext As TextBox = CType(partable.Controls(selectedcolumn.col_number.ToString & "+" & selectedcolumn.col_name), TextBox)
        selectedcolumn.filter_value = searchtext.Text
        Dim columncheck As CheckBox = CType(partable.Controls(selectedcolumn.col_number.ToString & ":" & selectedcolumn.col_name), CheckBox)
        If cbhere.Checked = True Then
            selectedcolumn.match_only = True
            selectedcolumn.number_of_matching_caracters = 9999

            ' A new entry keeps the pattern currently typed; an existing entry, including a
            ' filter-only one, is turned into a match-only search entry and its pattern and box
            ' are cleared.
            If Not dupchecer.vl_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                dupchecer.vl_columns.Add(selectedcolumn)
            Else
                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).filter_only = False
                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).match_only = True

                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).number_of_matching_caracters = 9999
                ' The pattern goes with the box, as when the match box is ticked.
                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).filter_value = ""

                searchtext.Text = ""

            End If
            ' Setting Checked in code does not raise Click, so CBcolumnchecked does not run; the
            ' entry already has filter_only False.
            If columncheck.Checked = False Then
                columncheck.Checked = True
            End If
        Else

            ' The entry stays as an ordinary search column with its character count set to 0; if
            ' the column has no entry nothing is created.
            If dupchecer.vl_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                dupchecer.vl_columns.FirstOrDefault(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).match_only = False
                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).number_of_matching_caracters = 0

            End If
        End If

        dupchecer.reset_columns_description()
        initload = False

    End Sub

    ''' <summary>
    ''' Handles a click on a Search box. Ticking adds a search entry or promotes an existing
    ''' filter-only one; unticking drops the column, unless it still has a pattern, in which case it
    ''' is kept as filter-only.
    ''' </summary>
    Sub CBcolumnchecked(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps tbselectcolumn_TextChanged from editing vl_columns while this handler clears the filter
        ' box itself.
        initload = True
        dupchecer.fill_selected_search_values()

        Dim cbhere As CheckBox = CType(sender, CheckBox)

        Dim selectedcolumn As New columns


        ' Same parsing as the other handlers, with ":" as the separator: "5:Name" gives 5 and
        ' "Name".
        selectedcolumn.col_number = CType(Mid(cbhere.Name, 1, cbhere.Name.IndexOf(":")), Integer)
        selectedcolumn.col_name = Mid(cbhere.Name, (cbhere.Name.IndexOf(":") + 2), Len(cbhere.Name))
        selectedcolumn.ignore_case = True
        If My.Forms.DupChecker.vl_connection.trigram = True Then
            selectedcolumn.number_of_matching_caracters = 0
        Else
            selectedcolumn.number_of_matching_caracters = 1
        End If

        selectedcolumn.remove_consecutive_blanks = True
        selectedcolumn.remove_punctuation = True
        selectedcolumn.filter_only = False
        selectedcolumn.match_only = False
        Dim partable As TableLayoutPanel = CType(cbhere.Parent, TableLayoutPanel)

        Dim searchtext As TextBox = CType(partable.Controls(selectedcolumn.col_number.ToString & "+" & selectedcolumn.col_name), TextBox)
        selectedcolumn.filter_value = searchtext.Text

        ' The "|" key finds this row's Match Only box.
        Dim displaycheck As CheckBox = CType(partable.Controls(selectedcolumn.col_number.ToString & "|" & selectedcolumn.col_name), CheckBox)
        If cbhere.Checked = True Then ' add

            ' A new entry keeps the current pattern; an existing entry stops being filter-only and
            ' its pattern and box are cleared.
            If Not dupchecer.vl_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                dupchecer.vl_columns.Add(selectedcolumn)
            Else
                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).filter_only = False

                dupchecer.vl_columns.Single(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name).filter_value = ""
                searchtext.Text = ""

            End If
        Else ' remove

            ' Example: with entries 0:Id and 2:Name (pattern "Sm"), unticking 2:Name keeps it as
            ' filter-only with count 0, while unticking 0:Id drops it from the rebuilt list.
            If dupchecer.vl_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                Dim list_columns As New List(Of columns)
                For Each tmp_column As columns In dupchecer.vl_columns
                    If Not (tmp_column.col_number = selectedcolumn.col_number And tmp_column.col_name = selectedcolumn.col_name) Then
                        list_columns.Add(tmp_column)
                    ElseIf Not String.IsNullOrEmpty(tmp_column.filter_value) Then
                        tmp_column.filter_only = True
                        ' A filter-only entry is no longer match-only.
                        tmp_column.match_only = False
                        tmp_column.number_of_matching_caracters = 0
                        list_columns.Add(tmp_column)
                    End If
                Next
                ' The list object is replaced, not edited, and every remaining entry is flagged
                ' changed.
                dupchecer.vl_columns = list_columns
                dupchecer.vl_columns.ForEach(Sub(c) c.changed = True)
                ' Unticks Match Only in code; no Click is raised, so the match-only handler does
                ' not run.
                displaycheck.Checked = False
            End If
        End If


        dupchecer.reset_columns_description()


        initload = False

    End Sub
    ''' <summary>
    ''' Paints cell backgrounds inset by one pixel: header rows 0 and 1 AliceBlue, then alternating
    ''' rows, so data column 0 (row 2) is Beige and column 1 (row 3) White.
    ''' </summary>
    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs)


        Dim TLPsortm As TableLayoutPanel = CType(sender, TableLayoutPanel)

        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)

        If e.Row < 2 Then
            g.FillRectangle(Brushes.AliceBlue, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            Exit Sub
        End If
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.Beige, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(Brushes.White, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)

        End If
    End Sub

    ''' <summary>
    ''' Settings are saved through dupchecer before the form closes; the lists edited by the
    ''' handlers are what it holds at that moment.
    ''' </summary>
    Private Sub BTsavechanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click

        dupchecer.save_settings()
        Me.Close()

        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()

    End Sub

    Private Sub SelectColumns_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    Private Sub GNBhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        ' Opens the help file at this screen's topic.
        showhelp(Me.HelpProvider1, "Select Columns.htm")
    End Sub
    Public Shadows Sub showhelp(ByVal helpprovider1 As HelpProvider, ByVal topic As String)
        ' The help file is found relative to the working directory. "\Debug" and "\bin" are
        ' stripped wherever they appear, so "...\app\bin\Debug" becomes
        ' "...\app\help\SeltevanEchoHelp.chm".
        Dim path As String = System.IO.Path.GetFullPath(".")
        path = Replace(path, "\Debug", "")
        path = Replace(path, "\bin", "")
        path += "\help\SeltevanEchoHelp.chm"

        ' With a topic, the HelpProvider is set to keyword-index navigation with that keyword for
        ' this form and the file opens at the topic; an empty topic opens the table of contents.
        If Len(topic) > 0 Then
            helpprovider1.SetHelpNavigator(Me, HelpNavigator.KeywordIndex)
            helpprovider1.SetHelpKeyword(Me, topic)
            Help.ShowHelp(Me, path, HelpNavigator.Topic, topic)
        Else
            Help.ShowHelp(Me, path, HelpNavigator.TableOfContents)
        End If

    End Sub

    ''' <summary>
    ''' Handles a click on an Output box. Ticking adds the column to vl_displayed_columns if absent;
    ''' unticking removes it, first expanding an empty list, which means all columns, into an
    ''' explicit one.
    ''' </summary>
    Sub CBdisp_columnchecked(ByVal sender As Object, ByVal e As EventArgs)

        Dim cbhere As CheckBox = CType(sender, CheckBox)
        Dim selectedcolumn As New columns

        ' Same parsing as the other handlers, with ";" as the separator.
        selectedcolumn.col_number = CType(Mid(cbhere.Name, 1, cbhere.Name.IndexOf(";")), Integer)
        selectedcolumn.col_name = Mid(cbhere.Name, (cbhere.Name.IndexOf(";") + 2), Len(cbhere.Name))

        If cbhere.Checked = True Then
            If Not dupchecer.vl_displayed_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                dupchecer.vl_displayed_columns.Add(selectedcolumn)

            End If
        Else
            ' Example: with four columns and an empty list, unticking column 1 first fills entries
            ' 0 to 3, then the removal below leaves 0, 2 and 3.
            If dupchecer.vl_displayed_columns Is Nothing Or (dupchecer.vl_displayed_columns.Count = 0) Then
                For columnnumber = 0 To ds.Columns.Count - 1
                    Dim newcolumn As New columns
                    newcolumn.col_name = ds.Columns(columnnumber).ColumnName.Trim()
                    newcolumn.col_number = columnnumber
                    newcolumn.remove_consecutive_blanks = True
                    newcolumn.remove_punctuation = True
                    newcolumn.filter_only = False
                    newcolumn.match_only = False
                    dupchecer.vl_displayed_columns.Add(newcolumn)

                Next
            End If


            ' The rebuilt list keeps the other entry objects themselves, in their order, and
            ' replaces the list on dupchecer.
            If dupchecer.vl_displayed_columns.Any(Function(p) p.col_number = selectedcolumn.col_number And p.col_name = selectedcolumn.col_name) Then

                Dim list_displayed_column As New List(Of columns)
                For Each tmp_column As columns In dupchecer.vl_displayed_columns
                    If Not (tmp_column.col_number = selectedcolumn.col_number And tmp_column.col_name = selectedcolumn.col_name) Then
                        list_displayed_column.Add(tmp_column)
                    End If
                Next
                dupchecer.vl_displayed_columns = list_displayed_column
            End If
        End If
    End Sub
End Class
