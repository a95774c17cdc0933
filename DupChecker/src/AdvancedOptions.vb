' Builds a per-column grid of matching options for the DupChecker main form and writes each change
' straight back into that form's column objects. populate_table rebuilds a TableLayoutPanel with a
' header row and one row per non-filter column. Each combo box and check box carries its column's
' number and name in its Name, so the shared handlers can find the column again. Two preset
' buttons overwrite every column's options, save them and rebuild the grid. The remaining buttons
' list the honorific, article, custom and synonym word lists, or open them in Notepad.
Imports System.Text.RegularExpressions

''' <summary>
''' The dialog keeps no copy of the settings. Each handler edits dupchecer's column objects in
''' place, so a change is live in the main form at once but reaches disk only through save_settings.
''' </summary>
Public Class AdvancedOptions

    ''' <summary>
    ''' The main form passed to the constructor. Its vl_columns supplies the grid rows and receives
    ''' every edit, and its vl_connection holds the reporting interval and the levenshtein flag.
    ''' </summary>
    Private dupchecer As DupChecker


    ''' <summary>
    ''' Item type for the matching-characters combo boxes. descr is what the list shows
    ''' (DisplayMember) and numberofchars is the value copied into the column's
    ''' number_of_matching_caracters when the item is picked.
    ''' </summary>
    Private Class matching_characters
        Private _descr As String
        Private _numofchars As Integer

        Property descr() As String
            Get
                Return _descr
            End Get
            Set(ByVal value As String)
                _descr = value
            End Set
        End Property
        Property numberofchars() As Integer
            Get
                Return _numofchars
            End Get
            Set(ByVal value As Integer)
                _numofchars = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Builds the grid with addnewrow True, so the form grows 30 pixels per column row. The
    ''' reporting interval box is filled after the grid, and its TextChanged handler then writes the
    ''' parsed value back to vl_connection.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dupchecer = dc
        populate_table(True)
        TBreportinginterval.Text = dupchecer.vl_connection.reporting_interval.ToString

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from dupchecer.vl_columns. The presets call it again with addnewrow
    ''' False, which redraws the current values without growing the form a second time.
    ''' </summary>
    Public Sub populate_table(Optional ByVal addnewrow As Boolean = True)

        ' Hiding the panel and suspending layout while 13 controls per row are added avoids a
        ' layout pass after every Add; ResumeLayout(True) at the end performs one pass.
        TLPselect.Visible = False
        TLPselect.SuspendLayout()
        AddHandler TLPselect.CellPaint, AddressOf TableMain_CellPaint
        TLPselect.RowStyles.Clear()
        ' The controls of the last build are disposed, with the labels' fonts.
        For Each old_control As Control In TLPselect.Controls.Cast(Of Control).ToList()
            If old_control.Font IsNot TLPselect.Font Then old_control.Font.Dispose()
            old_control.Dispose()
        Next
        TLPselect.Controls.Clear()
        ' Thirteen columns: the name, the matching-characters combo, and eleven option check
        ' boxes. A new option needs this count raised, a header label and a row control at the
        ' same column index.
        TLPselect.ColumnCount = 13


        TLPselect.RowCount = dupchecer.vl_columns.Count
        Dim Label1 As New Label()
        Label1.Text = "Column Name"
        Label1.AutoSize = True
        Label1.Anchor = AnchorStyles.Left
        Label1.Dock = DockStyle.None
        Label1.BackColor = Color.Transparent

        Dim Label2 As New Label()
        Label2.Text = " # of chars " & vbCrLf & "to match"
        ' Both fonts are shared by several header labels instead of one per label. The disposal
        ' loop at the top of the next rebuild frees them through whichever label still refers to
        ' them.
        Dim MYFONT As Font = New Font("Ariel", 8, FontStyle.Regular)
        Dim MYFONTFOR As Font = New Font("Ariel", 8, FontStyle.Regular)
        Label2.Font = MYFONTFOR
        Label1.Font = MYFONTFOR
        Label2.AutoSize = True
        Label2.Anchor = AnchorStyles.Left
        Label2.Dock = DockStyle.None
        Label2.BackColor = Color.Transparent

        Dim Label4 As New Label()
        Label4.Text = "Remove " & vbCrLf & "titles"
        Label4.Font = MYFONT
        Label4.AutoSize = True
        Label4.Anchor = AnchorStyles.None
        Label4.Dock = DockStyle.None
        Label4.BackColor = Color.Transparent

        Dim Label5 As New Label()
        Label5.Text = "Remove" & vbCrLf & "Punctuation"
        Label5.Font = MYFONT
        Label5.AutoSize = True
        Label5.Anchor = AnchorStyles.None
        Label5.Dock = DockStyle.None
        Label5.BackColor = Color.Transparent

        Dim Label6 As New Label()
        Label6.Text = "Remove" & vbCrLf & "Articles"
        Label6.Font = MYFONT
        Label6.AutoSize = True
        Label6.Anchor = AnchorStyles.None
        Label6.Dock = DockStyle.None
        Label6.BackColor = Color.Transparent

        Dim Label7 As New Label()
        Label7.Text = "Remove" & vbCrLf & "Custom"
        Label7.Font = MYFONT
        Label7.AutoSize = True
        Label7.Anchor = AnchorStyles.None
        Label7.Dock = DockStyle.None
        Label7.BackColor = Color.Transparent

        Dim Label8 As New Label()
        Label8.Text = "Use" & vbCrLf & "Phonetic" & vbCrLf & "Match"
        Label8.Font = MYFONT
        Label8.AutoSize = True
        Label8.Anchor = AnchorStyles.None
        Label8.Dock = DockStyle.None
        Label8.BackColor = Color.Transparent

        Dim Label9 As New Label()
        Label9.Text = "Remove" & vbCrLf & "Blanks"
        Label9.Font = MYFONT
        Label9.AutoSize = True
        Label9.Anchor = AnchorStyles.None
        Label9.Dock = DockStyle.None
        Label9.BackColor = Color.Transparent

        Dim Label10 As New Label()
        Label10.Text = "Remove" & vbCrLf & "Consecutive" & vbCrLf & "Blanks"
        Label10.Font = MYFONT
        Label10.AutoSize = True
        Label10.Anchor = AnchorStyles.None
        Label10.Dock = DockStyle.None
        Label10.BackColor = Color.Transparent

        Dim Label11 As New Label()
        Label11.Text = "Equate" & vbCrLf & "Synonyms"
        Label11.Font = MYFONT
        Label11.AutoSize = True
        Label11.Anchor = AnchorStyles.None
        Label11.Dock = DockStyle.None
        Label11.BackColor = Color.Transparent


        Dim Label12 As New Label()
        Label12.Text = "Remove" & vbCrLf & "Numerics"
        Label12.Font = MYFONT
        Label12.AutoSize = True
        Label12.Anchor = AnchorStyles.None
        Label12.Dock = DockStyle.None
        Label12.BackColor = Color.Transparent

        Dim Label13 As New Label()
        Label13.Text = "Remove" & vbCrLf & "Non Numerics"
        Label13.Font = MYFONT
        Label13.AutoSize = True
        Label13.Anchor = AnchorStyles.None
        Label13.Dock = DockStyle.None
        Label13.BackColor = Color.Transparent

        Dim Label14 As New Label()
        Label14.Text = "Case " & vbCrLf & "Sensitive"
        Label14.Font = MYFONT
        Label14.AutoSize = True
        Label14.Anchor = AnchorStyles.None
        Label14.Dock = DockStyle.None
        Label14.BackColor = Color.Transparent


        ' Header labels are placed by column index, not in the order they were created. For
        ' example, Label8 (phonetic) goes to column 2 and Label4 (titles) to column 4, matching
        ' the check boxes added to each row below.
        TLPselect.Controls.Add(Label1, 0, 0)
        TLPselect.Controls.Add(Label2, 1, 0)
        TLPselect.Controls.Add(Label8, 2, 0)
        TLPselect.Controls.Add(Label11, 3, 0)
        TLPselect.Controls.Add(Label4, 4, 0)
        TLPselect.Controls.Add(Label5, 5, 0)
        TLPselect.Controls.Add(Label6, 6, 0)
        TLPselect.Controls.Add(Label7, 7, 0)
        TLPselect.Controls.Add(Label9, 8, 0)
        TLPselect.Controls.Add(Label10, 9, 0)
        TLPselect.Controls.Add(Label12, 10, 0)
        TLPselect.Controls.Add(Label13, 11, 0)
        TLPselect.Controls.Add(Label14, 12, 0)


        ' Row 0 holds the header labels, so data rows start at 1.
        Dim rn As Integer = 1
        ' Columns with filter_only set get no row, so rn counts only the shown columns and can be
        ' smaller than vl_columns.Count.
        For Each col As columns In dupchecer.vl_columns.Where(Function(t) t.filter_only = False)
            ' Each shown row adds 30 pixels of form height. For example, four shown columns make
            ' the form 120 pixels taller.
            If addnewrow Then
                Me.Height = Me.Height + 30
            End If
            Dim colname As New Label
            colname.Text = col.col_name
            TLPselect.Controls.Add(colname, 0, rn)
            colname.Anchor = AnchorStyles.Left
            colname.Dock = DockStyle.None
            colname.AutoSize = True
            Dim combo As New ComboBox
            combo.Width = 60
            ' The combo Name is "number;name", e.g. "3;Surname". NumberOfMatchingCharactersChanged
            ' splits it on the first ";" to find the column again.
            combo.Name = col.col_number.ToString & ";" & col.col_name
            combo.Anchor = AnchorStyles.None
            combo.Dock = DockStyle.None
            combo.AutoSize = True
            TLPselect.Controls.Add(combo, 1, rn)
            ' The list is built in a fixed order: "= 0" to "= 10" at indices 0–10, "ALL" (9999) at
            ' 11, "<> 1" to "<> 10" (-1 to -10) at 12–21, and "NONE" (-9999) at 22. For example, a
            ' stored value of -3 selects index 14.
            For nc As Integer = 0 To 10
                Dim item As New matching_characters
                If nc = 0 Then
                    item.descr = "NO MATCH"
                End If
                item.descr = "= " & nc.ToString
                item.numberofchars = nc
                combo.Items.Add(item)
                ' The saved value is selected while the items are added. A value outside every
                ' listed number leaves the combo with nothing selected.
                If nc = col.number_of_matching_caracters Then
                    combo.SelectedIndex = combo.Items.Count - 1
                End If

            Next
            Dim Item1 As New matching_characters
            Item1.descr = "ALL"
            Item1.numberofchars = 9999
            combo.Items.Add(Item1)
            ' Index 11 is fixed because the eleven "= n" items always come first.
            If col.number_of_matching_caracters = 9999 Then
                combo.SelectedIndex = 11
            End If
            For nc As Integer = -1 To -10 Step -1
                Dim item As New matching_characters
                If nc = 0 Then
                    item.descr = "NO MATCH"
                End If
                item.descr = "<> " & Math.Abs(nc).ToString
                item.numberofchars = nc
                combo.Items.Add(item)
                If nc = col.number_of_matching_caracters Then
                    combo.SelectedIndex = combo.Items.Count - 1
                End If

            Next
            Dim Item2 As New matching_characters
            Item2.descr = "NONE"
            Item2.numberofchars = -9999
            combo.Items.Add(Item2)
            ' DisplayMember makes the list show descr; the handler reads numberofchars from the
            ' selected item itself.
            combo.DisplayMember = "descr"
            combo.ValueMember = "numberofchars"
            If col.number_of_matching_caracters = -9999 Then
                combo.SelectedIndex = combo.Items.Count - 1
            End If

            ' The handler is attached only after the saved value has been selected. Restoring the
            ' selection therefore writes nothing back to the column.
            AddHandler combo.SelectedIndexChanged, AddressOf NumberOfMatchingCharactersChanged

            Dim checkbox As New CheckBox
            checkbox.Width = 50
            ' Check box names are "number:tag;name", e.g. "3:phone;Surname". The number ends at
            ' the first ":" and the column name begins after the first ";". The tag keeps names
            ' distinct within a row.
            checkbox.Name = col.col_number.ToString & ":phone" & ";" & col.col_name
            checkbox.Anchor = AnchorStyles.None
            checkbox.Dock = DockStyle.None
            checkbox.AutoSize = True
            If col.use_phonetic = True Then
                checkbox.Checked = True
            End If
            AddHandler checkbox.CheckedChanged, AddressOf usephonetic
            TLPselect.Controls.Add(checkbox, 2, rn)

            Dim checkboxs As New CheckBox
            checkboxs.Width = 50
            checkboxs.Name = col.col_number.ToString & ":syn" & ";" & col.col_name
            checkboxs.Anchor = AnchorStyles.None
            checkboxs.Dock = DockStyle.None
            checkboxs.AutoSize = True
            If col.remove_synonyms = True Then
                checkboxs.Checked = True
            End If
            AddHandler checkboxs.CheckedChanged, AddressOf removesynonyms
            TLPselect.Controls.Add(checkboxs, 3, rn)


            Dim checkbox1 As New CheckBox
            checkbox1.Width = 50
            checkbox1.Name = col.col_number.ToString & ":hpref" & ";" & col.col_name
            checkbox1.Anchor = AnchorStyles.None
            checkbox1.Dock = DockStyle.None
            checkbox1.AutoSize = True
            If col.remove_honorific_prefixes = True Then
                checkbox1.Checked = True
            End If
            AddHandler checkbox1.CheckedChanged, AddressOf removehonorificprefixes
            TLPselect.Controls.Add(checkbox1, 4, rn)

            Dim checkbox2 As New CheckBox
            checkbox2.Width = 50
            checkbox2.Name = col.col_number.ToString & ":hpunct" & ";" & col.col_name
            checkbox2.Anchor = AnchorStyles.None
            checkbox2.Dock = DockStyle.None
            checkbox2.AutoSize = True
            If col.remove_punctuation = True Then
                checkbox2.Checked = True
            End If
            AddHandler checkbox2.CheckedChanged, AddressOf removepunctuation
            TLPselect.Controls.Add(checkbox2, 5, rn)

            Dim checkbox3 As New CheckBox
            checkbox3.Width = 50
            checkbox3.Name = col.col_number.ToString & ":hart" & ";" & col.col_name
            checkbox3.Anchor = AnchorStyles.None
            checkbox3.Dock = DockStyle.None
            checkbox3.AutoSize = True
            If col.remove_articles = True Then
                checkbox3.Checked = True
            End If
            AddHandler checkbox3.CheckedChanged, AddressOf removearticles
            TLPselect.Controls.Add(checkbox3, 6, rn)

            Dim checkbox4 As New CheckBox
            checkbox4.Width = 50
            checkbox4.Name = col.col_number.ToString & ":custom" & ";" & col.col_name
            checkbox4.Anchor = AnchorStyles.None
            checkbox4.Dock = DockStyle.None
            checkbox4.AutoSize = True
            If col.remove_custom = True Then
                checkbox4.Checked = True
            End If
            AddHandler checkbox4.CheckedChanged, AddressOf removecustom
            TLPselect.Controls.Add(checkbox4, 7, rn)

            Dim checkbox5 As New CheckBox
            checkbox5.Width = 50
            checkbox5.Name = col.col_number.ToString & ":blanks" & ";" & col.col_name
            checkbox5.Anchor = AnchorStyles.None
            checkbox5.Dock = DockStyle.None
            checkbox5.AutoSize = True
            If col.remove_blanks = True Then
                checkbox5.Checked = True
            End If
            AddHandler checkbox5.CheckedChanged, AddressOf removeblanks
            TLPselect.Controls.Add(checkbox5, 8, rn)

            Dim checkbox6 As New CheckBox
            checkbox6.Width = 50
            checkbox6.Name = col.col_number.ToString & ":dblanks" & ";" & col.col_name
            checkbox6.Anchor = AnchorStyles.None
            checkbox6.Dock = DockStyle.None
            checkbox6.AutoSize = True
            If col.remove_consecutive_blanks = True Then
                checkbox6.Checked = True
            End If
            AddHandler checkbox6.CheckedChanged, AddressOf removecblanks
            TLPselect.Controls.Add(checkbox6, 9, rn)

            Dim checkbox7 As New CheckBox
            checkbox7.Width = 50
            checkbox7.Name = col.col_number.ToString & ":dig" & ";" & col.col_name
            checkbox7.Anchor = AnchorStyles.None
            checkbox7.Dock = DockStyle.None
            checkbox7.AutoSize = True
            If col.remove_digits = True Then
                checkbox7.Checked = True
            End If
            AddHandler checkbox7.CheckedChanged, AddressOf removedigits
            TLPselect.Controls.Add(checkbox7, 10, rn)

            Dim checkbox8 As New CheckBox
            checkbox8.Width = 50
            checkbox8.Name = col.col_number.ToString & ":ndig" & ";" & col.col_name
            checkbox8.Anchor = AnchorStyles.None
            checkbox8.Dock = DockStyle.None
            checkbox8.AutoSize = True
            If col.remove_letters = True Then
                checkbox8.Checked = True
            End If
            AddHandler checkbox8.CheckedChanged, AddressOf removendigits
            TLPselect.Controls.Add(checkbox8, 11, rn)

            Dim checkbox9 As New CheckBox
            checkbox9.Name = col.col_number.ToString & ":ignorec" & ";" & col.col_name
            checkbox9.Anchor = AnchorStyles.None
            checkbox9.Dock = DockStyle.None
            checkbox9.AutoSize = True
            TLPselect.Controls.Add(checkbox9, 12, rn)
            ' The box shows "Case Sensitive", the inverse of ignore_case. It is set before its
            ' handler is attached, so the initial state causes no write-back.
            checkbox9.Checked = Not col.ignore_case
            AddHandler checkbox9.CheckedChanged, AddressOf caseinsensitive


            rn = rn + 1
        Next
        ' Performs the layout pass held back since SuspendLayout, then shows the rebuilt panel.
        TLPselect.ResumeLayout(True)
        TLPselect.Visible = True


    End Sub

    ''' <summary>
    ''' Every check box handler follows the same pattern. It recovers the column number and name
    ''' from the sender's Name, finds that column in vl_columns, and copies Checked into one option
    ''' field.
    ''' </summary>
    Private Sub removesynonyms(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        ' Mid is 1-based and IndexOf is 0-based, so IndexOf(":") equals the length of the number.
        ' For "3:syn;Surname", IndexOf(":") is 1, giving "3", and IndexOf(";") is 5, so Mid from 7
        ' gives "Surname". The string is converted to Integer implicitly.
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        ' Any skips the update when no column matches the number and name. Single then expects
        ' exactly one match and throws if two columns share both.
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_synonyms = c.Checked
        End If
    End Sub
    Private Sub removedigits(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_digits = c.Checked
        End If
    End Sub
    Private Sub removendigits(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_letters = c.Checked
        End If
    End Sub
    Private Sub removehonorificprefixes(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_honorific_prefixes = c.Checked
        End If
    End Sub
    Private Sub removepunctuation(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_punctuation = c.Checked
        End If
    End Sub
    Private Sub removearticles(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_articles = c.Checked
        End If
    End Sub
    Private Sub removeblanks(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_blanks = c.Checked
        End If
    End Sub
    Private Sub removecblanks(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_consecutive_blanks = c.Checked
        End If
    End Sub
    Private Sub caseinsensitive(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            ' The handler inverts Checked, mirroring how populate_table set the box from Not
            ' ignore_case.
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).ignore_case = Not c.Checked
        End If
    End Sub
    Private Sub removecustom(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).remove_custom = c.Checked
        End If
    End Sub
    Private Sub usephonetic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(":"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))
        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).use_phonetic = c.Checked
        End If
    End Sub

    ''' <summary>
    ''' The handlers have already changed the column objects, so this button only persists them and
    ''' closes. Closing the dialog any other way leaves the edits in memory unsaved.
    ''' </summary>
    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        dupchecer.save_settings()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The combo Name has no ":" tag, so the number runs up to the first ";" instead. For
    ''' "3;Surname" that gives "3" and "Surname".
    ''' </summary>
    Private Sub NumberOfMatchingCharactersChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As ComboBox = sender
        Dim colnum As Integer = Mid(c.Name, 1, c.Name.IndexOf(";"))
        Dim colname As String = Mid(c.Name, c.Name.IndexOf(";") + 2, Len(c.Name))

        If dupchecer.vl_columns.Any(Function(p) p.col_number = colnum And p.col_name = colname) Then

            ' Reads the value from the selected matching_characters item, not from the displayed
            ' text. For example, picking "ALL" stores 9999 and "NONE" stores -9999.
            dupchecer.vl_columns.Single(Function(p) p.col_number = colnum And p.col_name = colname).number_of_matching_caracters = CType(c.SelectedItem, matching_characters).numberofchars
        End If

    End Sub
    Private Sub TableMain_CellPaint(ByVal sender As System.Object, ByVal e As TableLayoutCellPaintEventArgs)
        Dim tl As TableLayoutPanel = sender
        Dim g As Graphics = e.Graphics
        ' Each cell is filled 1 pixel inside its bounds. Even rows are beige and odd rows white,
        ' so the header (row 0) is beige and data rows alternate starting with white.
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        'to select the even row numbers:
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.Beige, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(Brushes.White, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        End If
    End Sub

    ''' <summary>
    ''' Shows the honorific prefix list as one comma-separated line, read from a new
    ''' honorific_prefix instance on each click.
    ''' </summary>
    Private Sub GNBshowhonorific_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBshowhonorific.Click
        Dim box As New honorific_prefix
        MessageBox.Show(Join(box.honorific_prefix_arr, ","))
    End Sub


    ''' <summary>
    ''' Runs on every panel paint, so the form's width follows the panel's width with 40 pixels of
    ''' margin.
    ''' </summary>
    Private Sub TLPselect_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TLPselect.Paint
        Me.Width = TLPselect.Width + 40
    End Sub

    ''' <summary>
    ''' Opens the honorific word file in Notepad. The path is wrapped in quotes so that a path with
    ''' spaces stays a single argument.
    ''' </summary>
    Private Sub BTedithonorific_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBedithonorific.Click
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        p.StartInfo.FileName = "Notepad.exe"
        Dim box As New honorific_prefix
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("Notepad.exe", """" & box.honorific_file_name & """")
    End Sub


    ''' <summary>
    ''' Shows the custom removal list as one comma-separated line, read from a new custom instance
    ''' on each click.
    ''' </summary>
    Private Sub BTlistcustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBlistcustom.Click
        Dim box As New custom
        MessageBox.Show(Join(box.custom_arr, ","))
    End Sub

    ''' <summary>
    ''' Opens the custom word file in Notepad, with the path quoted as for the honorific file.
    ''' </summary>
    Private Sub BTeditcustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBeditcustom.Click
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        p.StartInfo.FileName = "Notepad.exe"
        Dim box As New custom
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("Notepad.exe", """" & box.custom_file_name & """")
    End Sub

    ''' <summary>
    ''' Shows the article list as one comma-separated line, read from a new articles instance on
    ''' each click.
    ''' </summary>
    Private Sub BTlistarticles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBlistarticles.Click
        Dim box As New articles
        MessageBox.Show(Join(box.articles_arr, ","))
    End Sub

    ''' <summary>
    ''' Opens the articles file in Notepad, with the path quoted as for the honorific file.
    ''' </summary>
    Private Sub BTeditarticles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBeditarticles.Click
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        p.StartInfo.FileName = "Notepad.exe"
        Dim box As New articles
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("Notepad.exe", """" & box.articles_file_name & """")
    End Sub

    Private Sub BTname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBname.Click
        name_settings()
    End Sub

    Private Sub BTgeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBgeneral.Click
        general_settings()
    End Sub

    ''' <summary>
    ''' Opens the synonym file in Notepad, with the path quoted as for the honorific file.
    ''' </summary>
    Private Sub BTeditsynonyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBeditsynonyms.Click
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        p.StartInfo.FileName = "Notepad.exe"
        Dim box As New synonyms
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("Notepad.exe", """" & box.synonym_file_name & """")
    End Sub

    ''' <summary>
    ''' Lists synonym pairs one per line as "nickname=fullname", pairing the two lists by index. The
    ''' loop follows nickname's count, so fullname needs at least as many entries.
    ''' </summary>
    Private Sub BTshowsynonyms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBshowsynonyms.Click
        Dim p As System.Diagnostics.Process = New System.Diagnostics.Process
        p.StartInfo.FileName = "Notepad.exe"
        Dim box As New synonyms
        Dim syns As String = ""
        Dim i As Integer
        For i = 0 To box.nickname.Count - 1
            syns = syns & box.nickname.Item(i) & "=" & box.fullname.Item(i) & vbCrLf
        Next
        MessageBox.Show(syns)
    End Sub

    ''' <summary>
    ''' Opens the "Advanced Options.htm" page through the main form's showhelp, using its
    ''' HelpProvider1.
    ''' </summary>
    Private Sub GNBhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        dupchecer.showhelp(dupchecer.HelpProvider1, "Advanced Options.htm")
    End Sub

    ''' <summary>
    ''' The mask "00000" limits input to five digits, so the interval is at most 99999. IsNumeric
    ''' skips empty or partial text, which leaves the previous interval in place. Mono's Text keeps
    ''' the prompt characters of the empty places ("5____"), so they are removed first.
    ''' </summary>
    Private Sub TBreportinginterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBreportinginterval.TextChanged
        Dim t As MaskedTextBox = sender
        If IsNumeric(t.Text.Replace(t.PromptChar, "")) Then
            dupchecer.vl_connection.reporting_interval = CInt(t.Text.Replace(t.PromptChar, ""))
        End If
    End Sub


    ''' <summary>
    ''' Preset that overwrites every column's options, including filter-only columns that have no
    ''' grid row. Which set is applied depends on the levenshtein flag.
    ''' </summary>
    Private Sub general_settings()
        For Each col As columns In dupchecer.vl_columns
            With col
                ' The flag is read from the default form instance My.Forms.DupChecker, while
                ' name_settings reads it from the dupchecer instance given to the constructor.
                If My.Forms.DupChecker.vl_connection.levenshtein = True Then
                    .ignore_case = True
                    .remove_honorific_prefixes = False
                    .remove_articles = True
                    .remove_custom = False
                    .use_phonetic = False
                    .remove_blanks = False
                    .remove_punctuation = True
                    .remove_consecutive_blanks = True
                    .remove_digits = False
                    .remove_letters = False
                    .remove_synonyms = False
                    ' Columns marked match_only keep their own matching-characters value. All
                    ' others get 1 under levenshtein and 0 otherwise.
                    If col.match_only = False Then
                        .number_of_matching_caracters = 1
                    End If
                Else
                    .ignore_case = True
                    .remove_honorific_prefixes = True
                    .remove_articles = True
                    .remove_custom = False
                    .use_phonetic = False
                    .remove_blanks = True
                    .remove_punctuation = True
                    .remove_consecutive_blanks = False
                    .remove_digits = False
                    .remove_letters = False
                    .remove_synonyms = True
                    If col.match_only = False Then
                        .number_of_matching_caracters = 0
                    End If
                    .ignore_case = True
                    .remove_letters = False
                End If

            End With
        Next
        ' Saves the preset at once, then rebuilds the grid with addnewrow False so it shows the
        ' new values without enlarging the form.
        dupchecer.save_settings()
        populate_table(False)

    End Sub
    ''' <summary>
    ''' Name preset, built the same way as general_settings. Under levenshtein it turns on phonetic
    ''' matching, title removal and synonyms and leaves articles on. Without levenshtein it sets
    ''' exactly the same values as general_settings' non-levenshtein branch.
    ''' </summary>
    Private Sub name_settings()
        For Each col As columns In dupchecer.vl_columns
            With col
                If dupchecer.vl_connection.levenshtein = True Then
                    .ignore_case = True
                    .remove_honorific_prefixes = True
                    .remove_articles = False
                    .remove_custom = False
                    .use_phonetic = True
                    .remove_blanks = False
                    .remove_punctuation = True
                    .remove_consecutive_blanks = True
                    .remove_digits = False
                    .remove_letters = False
                    .remove_synonyms = True
                    ' Only the matching-characters value respects match_only; every other option
                    ' is overwritten for all columns.
                    If .match_only = False Then
                        .number_of_matching_caracters = 1
                    End If
                Else
                    .ignore_case = True
                    .remove_honorific_prefixes = True
                    .remove_articles = True
                    .remove_custom = False
                    .use_phonetic = False
                    .remove_blanks = True
                    .remove_punctuation = True
                    .remove_consecutive_blanks = False
                    .remove_digits = False
                    .remove_letters = False
                    .remove_synonyms = True
                    If .match_only = False Then
                        .number_of_matching_caracters = 0
                    End If
                    .ignore_case = True
                    .remove_letters = False
                End If
            End With
        Next
        ' As in general_settings, the preset is saved before the grid is redrawn without growing
        ' the form.
        dupchecer.save_settings()
        populate_table(False)

    End Sub

    Private Sub AdvancedOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
