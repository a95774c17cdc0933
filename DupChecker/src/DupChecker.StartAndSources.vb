' Restores the form's saved state at startup and lets the user choose and configure a data source.
' On load, column lists and the connection record are read from the registry as XML and
' deserialized. The connection's one-character type code then picks which source radio button and
' panel to restore. The licence state is checked next. Afterwards, each source radio button sets
' the type code on the shared vl_connection, and each file dialog writes the chosen path into it.
' Both then call a matching set_* routine that shows or hides group boxes. The shared initial_load
' flag must stay True while settings are restored, so the CheckedChanged handlers do not wipe the
' values just loaded.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO
Imports System.Data.OleDb
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization
Imports Microsoft.Office
Imports System.Convert

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Licence state held for the whole application; set_version fills these from the registry and
    ''' from the online check.
    ''' </summary>
    Public Shared PGexiskey As String = ""
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, which set_version treats as an unregistered (trial)
    ''' copy.
    ''' </summary>
    Public Shared PGregistrationid As Integer = Nothing
    Public Shared PGexpirationDate As String = ""
    Public Shared PGattempts As Integer = Nothing
    ''' <summary>
    ''' Guard read by every source CheckedChanged handler: while True, checking a radio button only
    ''' switches the tab and type code and does not clear file names, credentials or column lists.
    ''' </summary>
    Public Shared initial_load As Boolean = True
    ''' <summary>
    ''' Shared result store: one inner list of reporting_rec per group, reachable from other code
    ''' without a form reference.
    ''' </summary>
    Public Shared global_res As List(Of List(Of reporting_rec)) = New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Single shared Metaphone3 encoder; its options are set once at the end of
    ''' initialize_settings.
    ''' </summary>
    Public Shared m3global As Metaphone3 = New Metaphone3
    Public Shared number_of_unregistered_results As Integer = 5

    ''' <summary>
    ''' Shared list of error messages that other code can append to.
    ''' </summary>
    Public Shared error_log As List(Of String) = New List(Of String)

    Private Sub DupChecker_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Ends the whole application when this form closes, including any other open forms.
        Windows.Forms.Application.Exit()
    End Sub

    Private Sub DupChecker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Fills the worksheet combo for the given workbook and reselects the sheet whose trimmed name
    ''' matches the worksheet argument. The list is filled by the background Excel reader, which
    ''' reports progress on the status strip bar.
    ''' </summary>
    Private Sub Updatecmb_worksheet(ByVal filename As String, ByVal worksheet As String)
        Dim worksheets As List(Of String)
        Dim tpStr As String
        Dim str As String

        CMBworkbook.Items.Clear()
        worksheets = New List(Of String)
        seltevan_excel.return_excel_workbooks_background(filename, worksheets, ToolStripProgressBar1)

        If Not worksheets Is Nothing Then
            ' The reader signals failure by putting a marker string in the first element, followed
            ' by detail lines. The whole list is shown as one message and then cleared, so no
            ' entries are added and the combo ends up disabled.
            If worksheets(0) = "****ERROR OPENING WORKBOOK*****" Then
                tpStr = ""
                For Each str In worksheets
                    tpStr = tpStr & str & vbCrLf
                Next str
                MessageBox.Show(tpStr)
                worksheets.Clear()
            End If
        End If

        If Not worksheets Is Nothing Then
            For Each x In worksheets
                CMBworkbook.Items.Add(x)
                If x.Trim() = worksheet.Trim Then
                    ' Selects the item just added; if several names match, the last match wins.
                    CMBworkbook.SelectedIndex = CMBworkbook.Items.Count - 1
                End If
            Next
        End If

        ' With items but no match, the placeholder text prompts for a choice; with no items the
        ' combo is disabled so no sheet can be picked.
        If CMBworkbook.Items.Count > 0 Then
            If CMBworkbook.SelectedIndex < 0 Then
                CMBworkbook.Text = "Select worksheet"
            End If
            CMBworkbook.Enabled = True
        Else
            CMBworkbook.Enabled = False
            CMBworkbook.Text = "No workbook available"
        End If
    End Sub
    Private Sub update_cmb_dsn(ByVal dsn As String)
        Dim dsns As List(Of String)

        CMBdsn.Items.Clear()
        ' Lists the user and system DSN names, which the matching loop below compares with the
        ' saved DSN after trimming both sides.
        dsns = seltevan_odbc.GetUserSystemDSN()
        For Each x In dsns
            CMBdsn.Items.Add(x)
            If x.Trim() = dsn.Trim Then
                CMBdsn.SelectedIndex = CMBdsn.Items.Count - 1
            End If
        Next

        If CMBdsn.Items.Count > 0 Then
            If CMBdsn.SelectedIndex < 0 Then
                CMBdsn.Text = "Select dsn name"
            End If
            CMBdsn.Enabled = True
        Else
            CMBdsn.Enabled = False
            CMBdsn.Text = "None Available"
        End If
    End Sub
    ''' <summary>
    ''' Loads the server's database names through the current vl_connection and fills the combo. The
    ''' selection is matched against vl_connection.database, not against the database argument. The
    ''' return value is always 0.
    ''' </summary>
    Private Function update_cmb_database_names(ByVal database As String) As Integer
        Dim dt As DataTable
        Dim dbnames As List(Of String)

        CMBdatabasenames.Items.Clear()
        dt = New DataTable()
        ' Runs the name query in the background, showing progress on the status strip bar, and
        ' fills dt with a result that has a "name" column.
        seltevan_odbc.background_return_sql_server_database_names(vl_connection, ToolStripProgressBar1, dt)
        dbnames = New List(Of String)
        For Each row As DataRow In dt.Rows
            dbnames.Add(row("name").ToString)
        Next
        For Each x In dbnames
            CMBdatabasenames.Items.Add(x)
            ' Only the list entry is trimmed here, so a saved database name with surrounding
            ' spaces never matches.
            If x.Trim() = vl_connection.database Then
                CMBdatabasenames.SelectedIndex = CMBdatabasenames.Items.Count - 1
            End If
        Next
        ' A single database is selected automatically, even when it differs from the saved name.
        If dbnames.Count = 1 Then
            CMBdatabasenames.SelectedIndex = 0
        End If

        If CMBdatabasenames.Items.Count > 0 Then
            If CMBdatabasenames.SelectedIndex < 0 Then
                CMBdatabasenames.Text = "Select database name"
            End If
        Else
            CMBdatabasenames.Text = "None Available"
        End If
        Return 0
    End Function

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub DupChecker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raising the flag before restoring means the radio buttons checked during restore skip
        ' their reset branches; clearing it afterwards lets later user clicks reset the
        ' connection.
        initial_load = True
        initialize_settings()
        initial_load = False
    End Sub
    Public Sub initialize_settings()
        ' Limits the visible area of the parameter tab control to its first page's rectangle.
        ' Pages are then switched only in code through SelectedTab; tab indices used here: 0
        ' Excel, 1 flat file, 2 ODBC, 3 XML, 4 start page, 5 PostgreSQL, 6 SQL Server, 7 Access, 8
        ' ACL.
        TBparams.Region = New Region(New RectangleF(TabPage1.Left, TabPage1.Top, TabPage1.Width, TabPage1.Height))

        defaultHeight = Me.Height
        TBparams.SelectedTab = Me.TBparams.TabPages.Item(4)

        LBversion.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

        ' Setting Checked to False fires a handler only if the value changes, and every handler
        ' does nothing when its button is unchecked.
        RBLflatfile.Checked = False
        RBodbc.Checked = False
        RBxml.Checked = False
        RBexcel.Checked = False
        RBpostgres.Checked = False
        RBsqlserver.Checked = False
        RBaccess.Checked = False
        RBacl.Checked = False

        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False

        Dim reg As registry = New registry
        'get variables from registry
        Dim registry_string As String

        ' vl_columns

        registry_string = reg.read_registry_value(CNSTregistryhive, "_columns", "0", False)
        ' "0" is the default returned when no value is stored, so the saved list is deserialized
        ' only when one exists.
        If (registry_string <> "0") Then
            Dim sr As StringReader = New StringReader(registry_string)
            Dim ser As XmlSerializer = New XmlSerializer(GetType(List(Of columns)))
            vl_columns = CType(ser.Deserialize(sr), List(Of columns))
        End If


        'vl_displayed_columns

        registry_string = reg.read_registry_value(CNSTregistryhive, "_disp_columns", "0", False)
        If (registry_string <> "0") Then
            Dim sr As StringReader = New StringReader(registry_string)
            Dim ser As XmlSerializer = New XmlSerializer(GetType(List(Of columns)))
            vl_displayed_columns = CType(ser.Deserialize(sr), List(Of columns))
        End If


        ' vl_connection

        registry_string = reg.read_registry_value(CNSTregistryhive, "_connection", "0", False)
        ' Gives the file fields usable values when nothing is saved; when a saved connection
        ' exists, it replaces vl_connection wholesale a few lines below.
        If String.IsNullOrEmpty(vl_connection.file_name) = True Then
            vl_connection.file_name = ""
            vl_connection.worksheet = ""
            vl_connection.skip_first_record = True
        End If
        If (registry_string <> "0") Then
            Dim sr As StringReader = New StringReader(registry_string)
            Dim ser As XmlSerializer = New XmlSerializer(GetType(exisf040))
            vl_connection = CType(ser.Deserialize(sr), exisf040)

            ' Restores the panel matching the saved type code. Setting a radio button's Checked
            ' fires its handler, which sets the tab and type, but initial_load keeps it from
            ' clearing the restored fields. Codes B, D, Q and R restore no panel.
            Select Case vl_connection.type
                Case "B"c, "D"c, "Q"c, "R"c

                Case "E"c
                    set_excel()
                    RBexcel.Checked = True
                Case "F"c
                    set_flatfile()
                    RBLflatfile.Checked = True
                Case "O"c
                    RBodbc.Checked = True
                    set_odbc()
                Case "P"c
                    RBpostgres.Checked = True
                    set_odbc()
                Case "S"c
                    TBssusername.Text = vl_connection.user_id
                    TBsspassword.Text = vl_connection.password
                    TBssserver.Text = vl_connection.server
                    TBuserid.Text = vl_connection.user_id
                    RBsqlserver.Checked = True
                    CBintegrated.Checked = vl_connection.integrated
                    ' Must run after the SQL Server fields are copied, because the database query
                    ' uses the restored vl_connection.
                    update_cmb_database_names(vl_connection.database)
                    set_odbc()

                Case "X"c
                    RBxml.Checked = True
                    set_xml()

                Case "A"c
                    RBaccess.Checked = True
                    set_access()

                Case "C"c
                    RBacl.Checked = True
                    set_acl()

            End Select
        Else
            ' With no saved connection, the similarity slider starts at the program's initial
            ' value.
            vl_connection.trackball_field = CNSTinitTrackball
        End If

        ' version 
        set_version(reg)

        TBvalue.Text = vl_connection.trackball_field.ToString
        ' A TrackBar throws if Value is outside its Minimum..Maximum range, so a saved value must
        ' fit the control's range.
        TrBtrackbar.Value = vl_connection.trackball_field

        ' Zero or unset values from an older or empty saved record fall back to 8 threads and a
        ' reporting interval of 100.
        If vl_connection.number_of_threads = Nothing Then
            vl_connection.number_of_threads = 8
        End If

        If vl_connection.reporting_interval = Nothing Then
            vl_connection.reporting_interval = 100
        End If

        TBpassword.Text = vl_connection.password
        TBuserid.Text = vl_connection.user_id

        TBpgpassword.Text = vl_connection.password
        TBusername.Text = vl_connection.user_id

        TBserver.Text = vl_connection.server
        TBdatabase.Text = vl_connection.database
        TBport.Text = vl_connection.port
        CBpgssl.Checked = vl_connection.ssl

        If vl_connection.firstLineNumberInATextFile <> Nothing AndAlso IsNumeric(vl_connection.firstLineNumberInATextFile) Then
            TBflatfilestartsatline.Text = vl_connection.firstLineNumberInATextFile
        Else
            TBflatfilestartsatline.Text = "1"
        End If

        ' An unset output target defaults to the code "E".
        If vl_connection.output_to = Nothing Then
            vl_connection.output_to = "E"c
        End If

        AddHandler LLeldedor.LinkClicked, AddressOf gotoexisecho

        reset_columns_description()

        fill_selected_search_values()
        ' Metaphone3 is set to skip vowel encoding and to use exact encoding. Trigram matching is
        ' switched on at every load, whatever was saved.
        m3global.SetEncodeVowels(False)
        m3global.SetEncodeExact(True)
        vl_connection.trigram = True
    End Sub
    ''' <summary>
    ''' Works out the licence state (registration id, key, expiry and failed-verification count)
    ''' from the registry and the licensing service, then sets the activate button and welcome text.
    ''' Id -1 means unverified, 0 means trial, and a positive id means activated.
    ''' </summary>
    Public Sub set_version(ByVal pg As registry)
        'read the product key from the registry
        _MachineProductUsage = SeltevanWCFclass.test_and_reset_proxy_and_get_latest_version_with_machine(FingerPrint.Value, CNSTprogname, CNSTkey, System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString, pg)
        ' The fourth argument True is passed on every licence read and write here, unlike the
        ' settings reads above.
        PGregistrationid = ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan1", "0", True))
        PGexiskey = pg.read_registry_value(CNSTregistryhive, "_seltevan2", "", True)

        'if nothing is written in the registry then assume it's the first time running 
        PGexpirationDate = pg.read_registry_value(CNSTregistryhive, "_seltevan3", "NONE", True)
        ' No stored expiry means a first run. The service's expiry is stored if it returned one;
        ' otherwise now plus 14 days is stored.
        If PGexpirationDate = "NONE" Or PGexpirationDate = "NOREG" Then
            If Not _MachineProductUsage Is Nothing AndAlso _MachineProductUsage.expirationDate.HasValue Then
                pg.write_registry_valye(CNSTregistryhive, "_seltevan3", _MachineProductUsage.expirationDate.ToString, True)
                PGexpirationDate = _MachineProductUsage.expirationDate.ToString
            Else
                pg.write_registry_valye(CNSTregistryhive, "_seltevan3", DateTime.Now.AddDays(14).ToString, True)
                PGexpirationDate = DateTime.Now.AddDays(14).ToShortDateString
            End If
        End If

        PGattempts = ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan4", "20", True))

        ' A registered copy whose stored expiry is still in the future is checked online. The
        ' stored string is converted to a date for this comparison. `And` evaluates both sides.
        If PGregistrationid <> 0 And PGexpirationDate > DateTime.Now Then
            Dim y As Registration = New Registration(Me)
            y.get_registration(y.ToolStripProgressBar1)
            ' No expiry date from the online check counts as one failed attempt. Example: when the
            ' stored count is one below the allowed limit, this run raises it to the limit, the
            ' message shows 0 remaining and the count is saved. The next failing run exceeds the
            ' limit and marks the copy unverified.
            If y.registration.date_expires Is Nothing Then
                PGattempts = PGattempts + 1
                If PGattempts <= CNSTattemtsAllowed Then
                    MsgBox("Unable to verify software: please make sure you have a valid internet connection.  You have: " + (CNSTattemtsAllowed - PGattempts).ToString + " tries remaining of 20.  This software will be deactivated after that.")
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)
                End If

                If PGattempts > CNSTattemtsAllowed Then
                    ' -1 plus an expiry of yesterday drives the "Verify" branch below. These
                    ' values are not written to the registry here.
                    PGregistrationid = -1
                    PGexpirationDate = DateTime.Now.AddDays(-1).ToString
                    MsgBox("Unable to verify software.  Please connect to the internet and try again.  Contact Seltevan for help at www.product-help.example")
                End If

            Else
                ' A successful check whose expiry has passed resets the copy to trial and persists
                ' that. Any successful check resets the failure counter to 0.
                If y.registration.date_expires < DateTime.Now Then
                    MsgBox("This product key has been expired by Seltevan.  Please contact us at www.product-help.example for help")
                    PGregistrationid = 0
                    PGexpirationDate = y.registration.date_expires.ToString
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan1", "0", True)
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan3", PGexpirationDate, True)
                End If
                PGattempts = 0
                pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)
            End If
        End If

        ' A positive id whose stored expiry has passed drops to trial for this session only; the
        ' registry is not changed here.
        If PGregistrationid > 0 AndAlso DateTime.Now > PGexpirationDate Then
            If _MachineProductUsage IsNot Nothing Then
                MsgBox(String.Format("This product has expired({0}): {1} {2}", PGregistrationid, PGexpirationDate, _MachineProductUsage.expirationDate))
            Else
                MsgBox(String.Format("This product has expired({0}): {1}", PGregistrationid, PGexpirationDate))
            End If
            PGregistrationid = 0
        End If
        GPwelcome.Text = ""

        'If I cannot verify the software for whatever reason.

        If PGregistrationid = -1 Then
            GNBactivate.Text = "Verify"
            LBwelcome.Text = "SeltevanEcho 64 bit UNVERIFIED.  Please connect to internet and click ""VERIFY"" below."
        ElseIf PGregistrationid = 0 Then
            GNBactivate.Text = "Activate"
            LBwelcome.Text = "Welcome to SeltevanEcho 64 bit. This is a TRIAL version, to purchase go to:"
        Else
            GNBactivate.Text = "Deactivate"
            LBwelcome.Text = "Welcome to SeltevanEcho 64 bit. This is an activated version. For more info see:"
            ' Only an activated copy re-enables these source buttons and the Excel selector, which
            ' may be disabled elsewhere for trial use.
            RBLflatfile.Enabled = True
            RBodbc.Enabled = True
            RBxml.Enabled = True
            GNBselectexcel.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Each source handler does its work only when its button becomes checked, so the button being
    ''' unchecked at the same time is ignored.
    ''' </summary>
    Private Sub RBexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If RBexcel.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(0)
            vl_connection.type = "E"c
            ' A user switch to Excel discards the previous file, sheet and column lists, so
            ' settings from another source cannot carry over.
            If Not initial_load Then
                vl_connection.file_name = ""
                vl_connection.worksheet = ""
                set_excel()
                ' Both column lists are cleared before reset_columns_description, which rebuilds
                ' the column display from them.
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                GBtwo.Visible = False

                reset_columns_description()

            End If
        End If
    End Sub

    Private Sub RBxml_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBxml.CheckedChanged
        If RBxml.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(3)
            vl_connection.type = "X"c
            If Not initial_load Then
                vl_connection.file_name = ""
                set_xml()
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()

            End If
        End If
    End Sub

    Private Sub RBLflatfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBLflatfile.CheckedChanged
        If RBLflatfile.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(1)
            vl_connection.type = "F"c
            If Not initial_load Then
                vl_connection.file_name = ""
                set_flatfile()
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()


            End If
        End If
    End Sub

    Private Sub RBsqlserver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsqlserver.CheckedChanged
        If RBsqlserver.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(6)
            vl_connection.type = "S"c
            ' SQL Server names are quoted with square brackets; PostgreSQL uses double quotes.
            vl_connection.table_qualifier_left = "["c
            vl_connection.table_qualifier_right = "]"c
            If Not initial_load Then
                LBtablename.Text = ""
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                ' A fresh SQL Server choice starts with integrated login and the server text
                ' localhost, with credentials and table cleared.
                vl_connection.integrated = True
                CBintegrated.Checked = True
                LBsstablename.Text = ""
                TBssusername.Text = ""
                TBsspassword.Text = ""
                CMBdatabasenames.Items.Clear()
                TBssserver.Text = "localhost"
                set_odbc()
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()

            End If
        End If
    End Sub

    Private Sub RBacl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBacl.CheckedChanged
        If RBacl.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(8)
            vl_connection.type = "C"c
            If Not initial_load Then
                vl_connection.file_name = ""
                vl_connection.table_name = ""
                vl_connection.acl_dictionary_file_name = ""

                set_acl()

                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the ACL parameter group only once a dictionary file is chosen, and shows the test
    ''' button and the second step group only once a data file is chosen. The two conditions are
    ''' checked separately.
    ''' </summary>
    Private Sub set_acl()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False

        LBacldictionaryfilename.Text = vl_connection.acl_dictionary_file_name
        LBaclfilename.Text = vl_connection.file_name
        If Not String.IsNullOrEmpty(vl_connection.acl_dictionary_file_name) Then

            GBaclparameters.Visible = True

        Else
            GBaclparameters.Visible = False
        End If
        If Not String.IsNullOrEmpty(vl_connection.file_name) Then
            GBtwo.Visible = True
            GNBacltest.Visible = True
        Else
            GNBacltest.Visible = False
            GBtwo.Visible = False

        End If
    End Sub

    Private Sub RBpostgres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBpostgres.CheckedChanged
        If RBpostgres.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(5)
            vl_connection.type = "P"c
            vl_connection.table_qualifier_left = """"c
            vl_connection.table_qualifier_right = """"c
            ' Null DSN becomes an empty string even during initial load, so later string
            ' operations on it do not meet Nothing.
            If String.IsNullOrEmpty(vl_connection.dsn) = True Then
                vl_connection.dsn = ""
            End If
            If Not initial_load Then
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.sql_text = ""
                vl_connection.dsn = ""
                LBpgtablename.Text = ""
                TBpgpassword.Text = ""
                TBusername.Text = ""
                ' set_odbc reloads the DSN list only for type "O". For PostgreSQL it only hides
                ' the step groups and refreshes the table name.
                set_odbc()
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()
            End If
        End If
    End Sub

    Private Sub RBaccess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBaccess.CheckedChanged
        If RBaccess.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(7)
            vl_connection.type = "A"c
            vl_connection.table_qualifier_left = "["c
            vl_connection.table_qualifier_right = "]"c
            If String.IsNullOrEmpty(vl_connection.dsn) = True Then
                vl_connection.dsn = ""
            End If
            If Not initial_load Then
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                vl_connection.database = ""
                LBaccess.Text = ""
                LBaccesstablename.Text = ""
                TBuserid.Text = ""
                TBpassword.Text = ""
                CBaccess_passwordprotected.Checked = False
                set_odbc()

                ' Credentials and table-or-SQL groups for Access stay hidden until a database file
                ' is chosen; set_access shows the table group again.
                GBaccess_credentials.Visible = False
                GBaccesstableorsql.Visible = False
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()
            End If
        End If
    End Sub

    Private Sub RBodbc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBodbc.CheckedChanged
        If RBodbc.Checked Then
            Me.TBparams.SelectedTab = Me.TBparams.TabPages.Item(2)
            vl_connection.type = "O"c
            vl_connection.table_qualifier_left = "["c
            vl_connection.table_qualifier_right = "]"c
            If String.IsNullOrEmpty(vl_connection.dsn) = True Then
                vl_connection.dsn = ""
            End If

            If Not initial_load Then
                LBtablename.Text = ""
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                LBtablename.Text = ""
                TBuserid.Text = ""
                TBpassword.Text = ""

                set_odbc()

                vl_columns.Clear()
                vl_displayed_columns.Clear()

                reset_columns_description()


            End If
        End If
    End Sub
    ''' <summary>
    ''' Each select button presets its dialog with the current file so it reopens there. The chosen
    ''' file is applied in the matching FileOk handler, not here; a cancelled dialog changes
    ''' nothing.
    ''' </summary>
    Private Sub GNBaclselectdictionary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaclselectdictionary.Click
        OFDacldictionary.CheckFileExists = True
        OFDacldictionary.Title = "Search for an ACL dictionary file with an ACL extension"
        OFDacldictionary.Filter = ".ACL (*.ACL;*.acl;)|*.acl;*.ACL"
        OFDacldictionary.FileName = vl_connection.acl_dictionary_file_name
        OFDacldictionary.ShowDialog()
    End Sub
    Private Sub GNBaclselectfilename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaclselectfilename.Click
        OFDaclfilename.CheckFileExists = True
        OFDaclfilename.Title = "Search for an ACL table with a .FIL extension"
        OFDaclfilename.Filter = ".FIL (*.FIL;*.fil;)|*.fil;*.FIL"
        OFDaclfilename.FileName = vl_connection.file_name
        OFDaclfilename.ShowDialog()
    End Sub
    Private Sub GNBselectflatfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectflatfile.Click
        OFDflatfile.CheckFileExists = True
        OFDflatfile.Title = "Search for a flat file to be loaded into Seltevan Echo"
        OFDflatfile.Filter = "Excel (*.txt;*.csv;*.CSV;*.TXT)|*.txt;*.csv;*.CSV;*.TXT"
        OFDflatfile.FileName = vl_connection.file_name

        OFDflatfile.ShowDialog()
    End Sub

    Private Sub BTselectexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectexcel.Click
        OFPexcelfile.CheckFileExists = True
        OFPexcelfile.Title = "Search for an existing EXCEL file to be loaded into Seltevan Echo"
        OFPexcelfile.Filter = "Excel (*.xls;*.xlsx)|*.xls;*.xlsx"
        OFPexcelfile.FileName = vl_connection.file_name
        OFPexcelfile.ShowDialog()
    End Sub
    Private Sub GNBselectaccessdatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectaccessdatabase.Click
        OFDaccess.CheckFileExists = True
        OFDaccess.Title = "Search for your access database"
        OFDaccess.Filter = "Access (*.accdb;*.mdb)|*.accdb;*.mdb"
        OFDaccess.FileName = vl_connection.database
        OFDaccess.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picking a new flat file resets the delimiter to comma and assumes a header row, then redraws
    ''' the flat-file panel before reset_screen.
    ''' </summary>
    Private Sub OFDflat_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDflatfile.FileOk
        vl_connection.file_name = OFDflatfile.FileName
        vl_connection.delimiter_type = ","c
        vl_connection.skip_first_record = True
        set_flatfile()
        reset_screen()
    End Sub

    Private Sub OFDacldictionary_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDacldictionary.FileOk
        vl_connection.acl_dictionary_file_name = OFDacldictionary.FileName
        set_acl()
        reset_screen()
    End Sub
    Private Sub OFDaclfile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDaclfilename.FileOk
        vl_connection.file_name = OFDaclfilename.FileName
        ' For ACL, the table name is the selected file's name without its folder.
        vl_connection.table_name = OFDaclfilename.SafeFileName
        set_acl()
        reset_screen()
    End Sub

    ''' <summary>
    ''' A new workbook keeps the previous worksheet name. set_excel reselects it only if the new
    ''' workbook has a sheet of that name.
    ''' </summary>
    Private Sub OFPexcelfile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFPexcelfile.FileOk
        vl_connection.file_name = OFPexcelfile.FileName
        vl_connection.skip_first_record = True
        set_excel()

        reset_screen()
    End Sub

    Private Sub OFPaccess_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDaccess.FileOk
        vl_connection.database = OFDaccess.FileName
        set_access()

        reset_screen()
    End Sub
    Private Sub GNBselectxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectxml.Click
        OFDxml.CheckFileExists = True
        OFDxml.Title = "Search for an existing XML file to be loaded into Seltevan Echo"
        OFDxml.FileName = vl_connection.file_name
        OFDxml.ShowDialog()
    End Sub

    Private Sub GNBxmlfileok(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDxml.FileOk
        vl_connection.file_name = OFDxml.FileName
        set_xml()
        reset_screen()
    End Sub

    ''' <summary>
    ''' Hides the later step groups. The XML file label, the test group and the second step group
    ''' are shown only when a file name is set.
    ''' </summary>
    Private Sub set_xml()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False

        LBxmlfile.Text = vl_connection.file_name
        If String.IsNullOrEmpty(vl_connection.file_name) = False Then
            GBxmltest.Visible = True
            GBtwo.Visible = True
            LBxmlfile.Visible = True

        Else
            GBxmltest.Visible = False
            GBtwo.Visible = False
            LBxmlfile.Visible = False
        End If
    End Sub


    Private Sub set_flatfile()
        Try
            GBtwo.Visible = False
            GBthree.Visible = False
            GBfour.Visible = False

            LBflatfilename.Text = vl_connection.file_name
            CBflatfiletitles.Checked = vl_connection.skip_first_record
            TBtextqualifier.Text = vl_connection.text_qualifier
            ' Maps the stored delimiter character to its radio button. Any other character selects
            ' "other" and is copied into the other-delimiter box.
            Select Case vl_connection.delimiter_type
                Case Chr(9)
                    RBtab.Checked = True
                Case ";"c
                    RBsemicolon.Checked = True
                Case ","c
                    RBcomma.Checked = True
                Case " "c
                    RBspace.Checked = True
                Case Else
                    RBother.Checked = True
                    TBother.Text = vl_connection.delimiter_type
            End Select

            If String.IsNullOrEmpty(vl_connection.file_name) = False Then
                GBflatfileparameters.Visible = True
                GBtwo.Visible = True
            Else
                GBflatfileparameters.Visible = False
                GBtwo.Visible = False
            End If
            ' The file label stays visible even when empty, unlike the Excel and XML labels.
            LBflatfilename.Visible = True

        Catch ex As Exception
            ' UI errors while restoring the panel are reported in the status bar instead of
            ' stopping the caller.
            ToolStripStatusLabel1.Text = ex.Message
        End Try
    End Sub
    Private Sub set_excel()
        Try
            GBtwo.Visible = False
            GBthree.Visible = False
            GBfour.Visible = False

            LBexcelname.Text = vl_connection.file_name
            If String.IsNullOrEmpty(vl_connection.file_name) = False Then
                ' A null worksheet becomes an empty string because Updatecmb_worksheet calls Trim
                ' on it, and Trim on Nothing would throw.
                If String.IsNullOrEmpty(vl_connection.worksheet) Then
                    vl_connection.worksheet = ""
                End If
                CBexceltitles.Checked = vl_connection.skip_first_record
                ' This runs the workbook read; if reading throws, the message goes to the status
                ' bar and the Excel group stays hidden.
                Updatecmb_worksheet(vl_connection.file_name, vl_connection.worksheet)
                GBexcel.Visible = True
                LBexcelname.Visible = True
            Else
                GBexcel.Visible = False
                LBexcelname.Visible = False
            End If

        Catch ex As Exception
            ToolStripStatusLabel1.Text = ex.Message
        End Try
    End Sub
    Private Sub set_odbc()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False

        ' Only the generic ODBC type reloads the DSN combo and hides credentials and the table
        ' choice until a DSN is picked. Every caller type then refreshes the table name.
        If vl_connection.type = "O" Then
            GBcredentials.Visible = False
            GBtableorsql.Visible = False
            Try
                update_cmb_dsn(vl_connection.dsn)
            Catch ex As Exception
                ToolStripStatusLabel1.Text = ex.Message
            End Try
        End If
        set_odbc_table_name()
    End Sub
    Private Sub set_access()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False
        ' The Access table-or-SQL group is shown even before a database is chosen, and the labels
        ' show the current database path and table.
        GBaccesstableorsql.Visible = True
        LBaccess.Text = vl_connection.database
        LBaccesstablename.Text = vl_connection.table_name
        set_odbc_table_name()
    End Sub
End Class
