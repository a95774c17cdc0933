''' <summary>
''' Drives a registration window that loads a saved product registration and the country and state
''' lists from a remote web service, fills in the form, checks the user's entries, and sends a
''' registration or deauthorization back. The load button runs get_registration, get_countries and
''' get_states in that order, because the two list loaders preselect entries from the registration
''' just fetched. Failures in any of them are reported through the shared outmessage string. The
''' upload button runs the field checks on one CancelEventArgs and only then calls
''' upload_registration. That method checks a registry write, posts the encrypted record, and stores
''' the reply both in the registry and in DupChecker's shared values. Each service call starts an
''' asynchronous request and then polls it, stepping a status-bar progress bar until it completes.
''' </summary>
Public Class Registration
    ''' <summary>
    ''' Holds the state objects received by get_states; they are the same instances that are placed
    ''' in CMBstate.
    ''' </summary>
    Private states As New List(Of SeltevanRegistration.us_state)
    ''' <summary>
    ''' Holds the country objects in sorted order, the same instances placed in CMBcountry;
    ''' get_countries empties it before each fill.
    ''' </summary>
    Private countries As New List(Of SeltevanRegistration.world_country)
    ''' <summary>
    ''' Error text from the last load. GNBselectflatfile_Click clears it, each of the three loaders
    ''' overwrites it on failure, and a non-empty value hides the form and the upload button.
    ''' </summary>
    Private outmessage As String = ""
    ''' <summary>
    ''' Set to True by TBemail2_Validating when the two email boxes differ. BTupload_Click resets it
    ''' to False (0 converts to False) before checking and won't upload while it is True.
    ''' </summary>
    Private othererror As Boolean = 0
    ''' <summary>
    ''' Set once by the constructor; both upload_registration and the deauthorize handler call its
    ''' set_version after writing the registry.
    ''' </summary>
    Private dupchecker_form As DupChecker 'reference to the dupchecker form in order to reset the registration version once deauthorized
    ''' <summary>
    ''' Shared record. get_registration fills it, and the list loaders and form pre-fill read it.
    ''' upload_registration overwrites it field by field and then replaces it with the server reply
    ''' on success.
    ''' </summary>
    Public registration As New SeltevanRegistration.seltevan_product_registration
    'get seltevan_product_registration
    Sub get_registration(ByRef tspb As ToolStripProgressBar)
        Try
            'test and reset the background process flag to prevent hanging when switching tabs
            Call SeltevanWCFclass.test_and_reset_background(tspb)
            Dim myreg As New registry()
            ' Sends the current key, serialized and encrypted with the same key string that later
            ' decrypts the reply, together with the registration id held in DupChecker's shared
            ' fields.
            Dim admd As IAsyncResult = SeltevanWCFclass.proxy.BeginSeltevanWS_get_product_registration(myreg.serialize_encrypt_class(Of String)(DupChecker.PGexiskey, "ENCRYPTION_KEY_PLACEHOLDER"), DupChecker.PGregistrationid, Nothing, Nothing)
            ToolStripProgressBar1.Value = 0
            ' Polls every 120 ms on the calling thread until the request completes, advancing the
            ' bar by 10 and wrapping: from 90 it goes to 100, then on the next pass it resets to 0
            ' and shows 10.
            Do Until admd.IsCompleted
                System.Threading.Thread.Sleep(120)
                If tspb.Value = 100 Then tspb.Value = 0
                tspb.Value = tspb.Value + 10
            Loop
            ' The End call surfaces any service failure as an exception, which lands in the Catch.
            ' The reply is one encrypted string that decrypts to a full record, replacing the
            ' shared one.
            Dim serial_encrypted As String = SeltevanWCFclass.proxy.EndSeltevanWS_get_product_registration(admd)
            registration = myreg.deserialize_decrypt_class(Of SeltevanRegistration.seltevan_product_registration)(serial_encrypted, "ENCRYPTION_KEY_PLACEHOLDER")
            ' InStr returns the 1-based position or 0, and a non-zero Integer converts to True.
            ' Any occurrence of Error in the server message is therefore handed to the caller
            ' through outmessage.
            If InStr(registration.seltevan_message, "Error") Then outmessage = registration.seltevan_message

        Catch ex As Exception
            ' The number identifies which loader failed. GNBselectflatfile_Click shows only the
            ' last one written, so if this and get_states both fail, Error (2) is displayed.
            outmessage = "Error (1): the communication with Seltevan server was lost.  Please try restarting application."

            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0} {1}", ex.Message, ex.InnerException))

        End Try
        tspb.Value = 0 'reset the progress bar
    End Sub

    Private Sub get_states()
        Try
            ' The list loaders reset the proxy with test_and_reset_proxy, whereas get_registration
            ' uses the background-flag check on the passed bar.
            SeltevanWCFclass.test_and_reset_proxy()
            Dim admd As IAsyncResult = SeltevanWCFclass.proxy.BeginSeltevanWS_Get_us_states(Nothing, Nothing)
            ToolStripProgressBar1.Value = 0
            Do Until admd.IsCompleted
                System.Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            Loop
            Dim states_array() As SeltevanRegistration.us_state = SeltevanWCFclass.proxy.EndSeltevanWS_Get_us_states(admd)
            ' Clearing the items first keeps a second load from duplicating the entries shown in
            ' the box.
            CMBstate.Items.Clear()
            For Each st As SeltevanRegistration.us_state In states_array
                states.Add(st)
                CMBstate.Items.Add(st)
                ' Preselects the state whose abbreviation equals the saved state_code. The item
                ' just added is last, so its index is Count - 1; for example, the third state
                ' added gets index 2. If several match, the last one wins.
                If st.state_abbrev = registration.state_code Then
                    CMBstate.SelectedIndex = CMBstate.Items.Count - 1  'set the selector
                End If
            Next
            ' An empty list disables the box and shows N/A; otherwise the items display their
            ' state_name property.
            If CMBstate.Items.Count > 0 Then
                CMBstate.DisplayMember = "state_name"
                CMBstate.Text = "Select a state"
            Else
                CMBstate.Enabled = False
                CMBstate.Text = "N/A"
            End If
        Catch ex As Exception
            outmessage = "Error (2): the communication with Seltevan server was lost.  Please try restarting application."

            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0} {1}", ex.Message, ex.InnerException))

        End Try
        ToolStripProgressBar1.Value = 0
    End Sub
    'get the world countries
    Private Sub get_countries()
        Try
            SeltevanWCFclass.test_and_reset_proxy()
            Dim admd As IAsyncResult = SeltevanWCFclass.proxy.BeginSeltevanWS_Get_world_countries(Nothing, Nothing)
            ToolStripProgressBar1.Value = 0
            Do Until admd.IsCompleted
                System.Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            Loop
            Dim countries_array() As SeltevanRegistration.world_country = SeltevanWCFclass.proxy.EndSeltevanWS_Get_world_countries(admd)
            ' Both the backing list and the combo box are emptied, so a repeated load starts
            ' fresh.
            countries.Clear()
            CMBcountry.Items.Clear()
            'sort the array by country_name
            For Each cn As SeltevanRegistration.world_country In countries_array.OrderBy(Function(t As SeltevanRegistration.world_country) t.country_name)

                ' Items are added in ascending country_name order, so the preselected index refers
                ' to the sorted position, not the order the service returned.
                countries.Add(cn)
                CMBcountry.Items.Add(cn)
                If cn.country_code = registration.country_code Then
                    ' Changing SelectedIndex raises CMBcountry_SelectedIndexChanged, which enables
                    ' or disables the state box to match the saved country before get_states runs.
                    CMBcountry.SelectedIndex = CMBcountry.Items.Count - 1  'set the selector
                End If

            Next
            ' Unlike get_states, an empty country list leaves the box enabled with no prompt text.
            If CMBcountry.Items.Count > 0 Then
                CMBcountry.DisplayMember = "country_name"
                CMBcountry.Text = "Select a country"
            End If
        Catch ex As Exception
            outmessage = "Error (3): the communication with Seltevan server was lost.  Please try restarting application."

            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0} {1}", ex.Message, ex.InnerException))

        End Try
        ToolStripProgressBar1.Value = 0
    End Sub
    'upload registration
    Private Sub upload_registration()
        Try
            Dim myreg As New registry()
            ' Writes a test value under _seltevan5 and reads it back before contacting the server.
            ' A registry that cannot be written stops the upload before any data is sent.
            Dim err As String = myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan5", "pass", False) 'write a pass key value
            If Not String.IsNullOrEmpty(err) Then
                MsgBox(String.Format("Error in registration writing: {0}", err), MsgBoxStyle.Critical, "Error in registration")
                ToolStripStatusLabel1.Text = "Registration Failure."
                ToolStripStatusLabel1.BackColor = Color.Salmon
                Exit Sub
            Else 'check to see if the write was succesful
                ' Any value other than pass, including the supplied default, counts as a failed
                ' write.
                Dim kkey As String = myreg.read_registry_value(DupChecker.CNSTregistryhive, "_seltevan5", "0", False)
                If kkey <> "pass" Then 'read the pass key - if not set, go to failure!
                    MsgBox(String.Format("Error in registration verification: {0}", err), MsgBoxStyle.Critical, "Error in registration")
                    ToolStripStatusLabel1.Text = "Registration Failure."
                    ToolStripStatusLabel1.BackColor = Color.Salmon
                    Exit Sub
                End If
            End If
            SeltevanWCFclass.test_and_reset_proxy()
            ' Assumes a country is selected; BTupload_Click ensures this by cancelling when
            ' SelectedIndex is below 0.
            Dim cn As SeltevanRegistration.world_country = CMBcountry.Items(CMBcountry.SelectedIndex)
            Dim st As SeltevanRegistration.us_state
            ' state_code is replaced only when a state is chosen. With none selected, the code
            ' loaded from the server stays in the record.
            If CMBstate.SelectedIndex > -1 Then
                st = CMBstate.Items(CMBstate.SelectedIndex)
                registration.state_code = st.state_abbrev
            End If
            ' Copies the form into the shared record in place. Company and address lines are
            ' trimmed; the other text boxes are copied as typed.
            With registration
                .company_name = TBcompany.Text.Trim()
                .address1 = TBaddress1.Text.Trim()
                .address2 = TBaddress2.Text.Trim()
                .city = TBcity.Text
                .email_address = TBemail.Text
                .seltevan_key = TBexiskey.Text
                .first_name = TBfirstname.Text
                .last_name = TBlastname.Text
                .phone1 = TBphone1.Text
                .postal = TBpostal.Text
                .country_code = cn.country_code
                .registered = True
                .date_read_agreement = Date.Now
                .electronic_signature = "x"
            End With
            Dim ser As New registry()
            ' Serializes and encrypts the whole record, including the fields just set, into one
            ' string for the service call.
            Dim serr As String = ser.serialize_encrypt_class(Of SeltevanRegistration.seltevan_product_registration)(registration, "ENCRYPTION_KEY_PLACEHOLDER")

            ' Uses the same polling loop as get_registration, but drives this form's own progress
            ' bar.
            Dim ISRregister As IAsyncResult = SeltevanWCFclass.proxy.BeginSeltevanWS_register_product(serr, "RenlaVio", Nothing, Nothing)
            Do Until ISRregister.IsCompleted
                System.Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            Loop
            ToolStripProgressBar1.Value = 0
            Dim serial_encrypted As String = SeltevanWCFclass.proxy.EndSeltevanWS_register_product(ISRregister)
            Dim reg As SeltevanRegistration.seltevan_product_registration = ser.deserialize_decrypt_class(Of SeltevanRegistration.seltevan_product_registration)(serial_encrypted, "ENCRYPTION_KEY_PLACEHOLDER")
            ' Success needs both a message without Error (InStr below 1) and a positive
            ' registration_id from the server. For example, a reply with id 0 and no error text
            ' still counts as failure.
            If InStr(reg.seltevan_message, "Error") < 1 AndAlso reg.registration_id > 0 Then  'if not empty
                ToolStripStatusLabel1.Text = String.Format("{0} You may close this window!", reg.seltevan_message)
                ToolStripStatusLabel1.BackColor = Color.AliceBlue
                ' The returned id, key and expiry date are stored under _seltevan1, _seltevan2 and
                ' _seltevan3 before the shared DupChecker values are updated.
                myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan1", reg.registration_id.ToString, True)
                myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan2", reg.seltevan_key, True)
                myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan3", reg.date_expires.ToString, True)
                'notify the dupchecker form and set the registrationid
                DupChecker.PGexiskey = reg.seltevan_key
                DupChecker.PGregistrationid = reg.registration_id
                DupChecker.PGexpirationDate = reg.date_expires.ToString
                GNBdeauthorize.Visible = True
                registration = reg 'reset the global object to the uploaded data
                MsgBox(reg.seltevan_message)
                dupchecker_form.set_version(myreg) 'reset the version label
            ElseIf Not IsNothing(reg) Then
                MsgBox(reg.seltevan_message) 'if reg managed to save
                ToolStripStatusLabel1.Text = "Registration Failure."
                ToolStripStatusLabel1.BackColor = Color.Salmon
                GNBdeauthorize.Visible = False
            Else
                ToolStripStatusLabel1.Text = "Registration Failure."
                ToolStripStatusLabel1.BackColor = Color.Salmon
                GNBdeauthorize.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BTdeauthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBdeauthorize.Click
        ' Only the Yes button continues; No and Cancel leave the registration as it is.
        If MessageBox.Show("This action will deauthorize this computer for SeltevanEcho 64 use.", "Are you sure you want to do this?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If registration.registration_id > 0 Then  'deauthorize the registration and send to seltevan.
                Try
                    Dim ser As New registry()
                    Dim serr As String = ser.serialize_encrypt_class(Of SeltevanRegistration.seltevan_product_registration)(registration, "ENCRYPTION_KEY_PLACEHOLDER")

                    ' Sends the whole encrypted record with the same second argument that
                    ' registration uses.
                    Dim ISRderegister As IAsyncResult = SeltevanWCFclass.proxy.BeginSeltevanWS_deauthorize_product(serr, "RenlaVio", Nothing, Nothing)
                    Do Until ISRderegister.IsCompleted
                        System.Threading.Thread.Sleep(120)
                        If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
                    Loop
                    ToolStripProgressBar1.Value = 0
                    Dim serial_encrypted As String = SeltevanWCFclass.proxy.EndSeltevanWS_deauthorize_product(ISRderegister)
                    Dim reg As SeltevanRegistration.seltevan_product_registration = ser.deserialize_decrypt_class(Of SeltevanRegistration.seltevan_product_registration)(serial_encrypted, "ENCRYPTION_KEY_PLACEHOLDER")
                    ' Counts as success when the message lacks Error and the returned
                    ' registration_id is 0, the opposite id test from upload_registration.
                    If InStr(reg.seltevan_message, "Error") < 1 AndAlso reg.registration_id = 0 Then  'if not empty
                        ToolStripStatusLabel1.BackColor = Color.AliceBlue
                        Dim myreg As New registry()
                        ' Writes the zero id, an empty key and the returned expiry into the same
                        ' three registry values that registration fills.
                        myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan1", reg.registration_id.ToString, True)
                        myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan2", "", True)
                        myreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan3", reg.date_expires.ToString, True)
                        'notify the dupchecker form and set the registrationid
                        DupChecker.PGexiskey = ""
                        DupChecker.PGregistrationid = reg.registration_id
                        DupChecker.PGexpirationDate = reg.date_expires.ToString
                        GNBdeauthorize.Visible = False
                        registration = Nothing 'reset the global object to the uploaded data
                        ToolStripStatusLabel1.Text = ""
                        MsgBox(reg.seltevan_message)
                        dupchecker_form.set_version(myreg) 'reset the version label
                        ' Closes the window after updating DupChecker, since the shared record has
                        ' just been set to Nothing.
                        Me.Close()
                    Else
                        If Not IsNothing(reg) Then MsgBox(reg.seltevan_message) 'if reg managed to save
                        ToolStripStatusLabel1.Text = "Deauthorization Failure."
                        ToolStripStatusLabel1.BackColor = Color.Salmon
                        GNBdeauthorize.Visible = False
                    End If

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub CMBcountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBcountry.SelectedIndexChanged
        ' Runs for user choices and for the preselection in get_countries alike. A SelectedIndex
        ' of -1, as after the items are cleared, is ignored.
        If CMBcountry.SelectedIndex > -1 Then
            Dim cn As SeltevanRegistration.world_country = CMBcountry.Items(CMBcountry.SelectedIndex)
            ' Only the code US, compared after trimming, enables the state box and its label; any
            ' other country shows N/A and disables it.
            If cn.country_code.Trim <> "US" Then
                LBstate2.Visible = False
                CMBstate.Text = "N/A"
                CMBstate.Enabled = False
            Else
                LBstate2.Visible = True
                CMBstate.Text = "Select a state"
                CMBstate.Enabled = True
            End If
        End If
    End Sub

    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs) Handles TableMain.CellPaint
        'This function will paint the background of the TableLayoutPanel TableMain to give a nice look
        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        ' Rows alternate colours: even rows (0, 2, ...) get LightBlue and odd rows LightCyan. The
        ' fill is inset one pixel per side; for example, a cell at (10, 20) sized 100 by 30 fills
        ' (11, 21) sized 98 by 28.
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.LightBlue, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            ' Controls outside column 1 take the row colour so they blend with the fill; those in
            ' column 1 keep their own BackColor.
            If Not e.Column = 1 Then
                'Propagate the custom color to the controls in the cell
                Dim c As Control = Me.TableMain.GetControlFromPosition(e.Column, e.Row)
                If Not c Is Nothing Then
                    c.BackColor = Color.LightBlue
                End If
            End If
        Else
            g.FillRectangle(Brushes.LightCyan, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            If Not e.Column = 1 Then
                Dim c As Control = Me.TableMain.GetControlFromPosition(e.Column, e.Row)
                If Not c Is Nothing Then
                    c.BackColor = Color.LightCyan
                End If
            End If
        End If
    End Sub
    Private Sub TBexiskey_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBexiskey.Validating
        ' Or evaluates both sides. The trimmed text is searched for a space, so leading or
        ' trailing blanks pass, while an inner one, as in 'ab cd', fails.
        If String.IsNullOrEmpty(TBexiskey.Text) Or InStr(TBexiskey.Text.Trim(), " ") Then
            Dim msg As String = "Please enter a valid company id (key) with no spaces (blanks)"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBexiskey, msg)
        Else
            ' ErrorProvider.Clear removes the marks from every control, not only this box.
            ' BTupload_Click stops at the first failure, so a later passing check never clears a
            ' mark just set.
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBcompany.Validating
        ' Trimming first means a name made only of spaces is rejected; the same rule holds for the
        ' other required text boxes.
        If String.IsNullOrEmpty(TBcompany.Text.Trim()) Then
            Dim msg As String = "Please enter a company name"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBcompany, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBaddress1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBaddress1.Validating
        If String.IsNullOrEmpty(TBaddress1.Text.Trim()) Then
            Dim msg As String = "Please enter a valid street address"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBaddress1, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub BTupload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBupload.Click
        ' The button stays disabled for the whole run, including the blocking upload, and is
        ' re-enabled at the end whatever the outcome.
        GNBupload.Enabled = False
        ' One CancelEventArgs passes through every check. Once a check sets Cancel, each later
        ' check is skipped, so only the first problem is marked.
        Dim valid As New System.ComponentModel.CancelEventArgs
        othererror = 0 'its a switch to resolve conflict if email does not match
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.BackColor = Color.Gray
        'here we call all the validation subroutines with the stop at the first error found.
        TBexiskey_Validating(sender, valid)
        If Not valid.Cancel Then TBcompany_Validating(sender, valid)
        If Not valid.Cancel Then TBaddress1_Validating(sender, valid)
        Dim cn As SeltevanRegistration.world_country = Nothing
        If Not valid.Cancel Then
            ' Country is checked inline because combo boxes have no Validating handler here; cn is
            ' assigned only when a country is selected.
            If CMBcountry.SelectedIndex < 0 Then
                valid.Cancel = True
                ErrorProvider1.SetError(CMBcountry, "Please select a valid country")
            Else
                ErrorProvider1.Clear()
                cn = CMBcountry.Items(CMBcountry.SelectedIndex)
            End If
        End If
        If Not valid.Cancel Then TBcity_Validating(sender, valid)
        If Not valid.Cancel Then
            ' cn is never Nothing here, since reaching this point with Cancel still False means
            ' the country branch assigned it. A state is required only for US.
            If cn.country_code = "US" And CMBstate.SelectedIndex < 0 Then  'if code is US then state must be selected
                valid.Cancel = True
                ErrorProvider1.SetError(CMBstate, "Please select a state")
            End If
        End If
        If Not valid.Cancel Then TBpostal_Validating(sender, valid)
        If Not valid.Cancel Then TBfirstname_Validating(sender, valid)
        If Not valid.Cancel Then TBlastname_Validating(sender, valid)
        If Not valid.Cancel Then TBphone1_Validating(sender, valid)
        If Not valid.Cancel Then TBemail_Validating(sender, valid)
        ' The email-match check reports through othererror instead of Cancel, so it is tested
        ' separately on the next line.
        If Not valid.Cancel Then TBemail2_Validating(sender, valid)
        ' Not on a Boolean is logical here, so the upload runs only when no check cancelled and
        ' the emails matched.
        If Not valid.Cancel And Not othererror Then upload_registration()
        GNBupload.Enabled = True
    End Sub

    Private Sub TBcity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBcity.Validating
        If String.IsNullOrEmpty(TBcity.Text.Trim()) Then
            Dim msg As String = "Please enter a valid city name"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBcity, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBpostal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBpostal.Validating
        If String.IsNullOrEmpty(TBpostal.Text.Trim()) Then
            Dim msg As String = "Please enter a valid postal code (zip)"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBpostal, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBfirstname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBfirstname.Validating
        If String.IsNullOrEmpty(TBfirstname.Text.Trim()) Then
            Dim msg As String = "Please enter a primary contact first name"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBfirstname, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBlastname.Validating
        If String.IsNullOrEmpty(TBlastname.Text.Trim()) Then
            Dim msg As String = "Please enter a primary contact last name"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBlastname, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBphone1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBphone1.Validating
        If String.IsNullOrEmpty(TBphone1.Text.Trim()) Then
            Dim msg As String = "Please enter a primary contact telephone"
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBphone1, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBemail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBemail.Validating
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim res As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(TBemail.Text.Trim(), pattern)
        ' The match runs on the trimmed text, so blanks around the address are tolerated.
        If String.IsNullOrEmpty(TBemail.Text) Or Not res.Success Then
            Dim msg As String = "Please enter a valid email address."
            e.Cancel = True
            Me.ErrorProvider1.SetError(TBemail, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub TBemail2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBemail2.Validating
        ' Compares trimmed values. On a mismatch it sets othererror, moves focus back to the first
        ' email box and marks that box, leaving e.Cancel untouched.
        If TBemail2.Text.Trim() <> TBemail.Text.Trim() Then
            Dim msg As String = "Emails do not match."
            othererror = True
            TBemail.Focus()
            Me.ErrorProvider1.SetError(TBemail, msg)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'check the internet connection
        Try
            ' Pings a public host once with a one-second timeout as a connectivity check. The
            ' result only produces a message; loading continues either way.
            Using pingSender As System.Net.NetworkInformation.Ping = New System.Net.NetworkInformation.Ping()
            'Create a buffer of data to be transmitted.
            Dim hostname As String = "google.com"
            ' buffer(32) declares upper bound 32, so 33 bytes are sent.
            Dim buffer(32) As Byte
            Dim timeout As Integer = 1000
            Dim pingOptions As System.Net.NetworkInformation.PingOptions = New System.Net.NetworkInformation.PingOptions()
            Dim reply As System.Net.NetworkInformation.PingReply = pingSender.Send(hostname, timeout, buffer, pingOptions)
            ' A status other than Success, such as TimedOut, is reported by name; exceptions such
            ' as an unresolvable host go to the Catch.
            If reply.Status <> Net.NetworkInformation.IPStatus.Success Then
                MsgBox(String.Format("Network connection could not be established - please ensure you have a valid internet connection before proceeding. Exception: {0}", reply.Status.ToString()))
            End If
            End Using
        Catch ex As Exception
            MsgBox(String.Format("Network connection could not be established - please ensure you have a valid internet connection before proceeding. Exception: {0}", ex.Message))
        End Try
    End Sub
    Private Sub BTbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' A field check that failed on leaving its box cancels the close; closing the window closes
    ''' it all the same.
    ''' </summary>
    Private Sub Registration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = False
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
    End Sub
    ''' <summary>
    ''' Receives the owning DupChecker form so this window can refresh its version label after
    ''' registering or deauthorizing.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dupchecker_form = dc
    End Sub

    Private Sub GNBselectflatfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectflatfile.Click
        ' Clears the error text first, so only failures from this run decide what is shown.
        outmessage = ""
        ' The registration must load first, because get_countries and get_states preselect entries
        ' from its country_code and state_code.
        get_registration(Me.ToolStripProgressBar1)
        get_countries()
        get_states()
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.BackColor = Color.Gray
        If String.IsNullOrEmpty(outmessage) Then
            Try
                ' Only non-empty fields overwrite the boxes, so anything already typed stays where
                ' the record is blank. Both email boxes get the same address, so the match check
                ' passes.
                With registration
                    If Not String.IsNullOrEmpty(.company_name) Then TBcompany.Text = .company_name.Trim
                    If Not String.IsNullOrEmpty(.address1) Then TBaddress1.Text = .address1.Trim()
                    If Not String.IsNullOrEmpty(.address2) Then TBaddress2.Text = .address2.Trim()
                    If Not String.IsNullOrEmpty(.city) Then TBcity.Text = .city.Trim()
                    If Not String.IsNullOrEmpty(.email_address) Then
                        TBemail.Text = .email_address.Trim()
                        TBemail2.Text = .email_address.Trim()
                    End If
                    If Not String.IsNullOrEmpty(.seltevan_key) Then TBexiskey.Text = .seltevan_key.Trim()
                    If Not String.IsNullOrEmpty(.first_name) Then TBfirstname.Text = .first_name.Trim
                    If Not String.IsNullOrEmpty(.last_name) Then TBlastname.Text = .last_name.Trim
                    If Not String.IsNullOrEmpty(.phone1) Then TBphone1.Text = .phone1.Trim
                    If Not String.IsNullOrEmpty(.postal) Then TBpostal.Text = .postal.Trim()
                End With
            Catch
                'do nothing
            End Try
            ' A positive registration_id means this machine is registered, so deauthorization is
            ' offered.
            If registration.registration_id > 0 Then  'this case enable the buttons so we can PURGE data or uploand it
                GNBdeauthorize.Visible = True
            Else
                GNBdeauthorize.Visible = False
            End If

            ' The table and upload button appear only after a load without errors. On failure the
            ' status bar shows the stored message and upload stays hidden.
            TableMain.Visible = True
            GNBupload.Visible = True
        Else
            ToolStripStatusLabel1.Text = outmessage
            GNBupload.Visible = False
        End If

    End Sub
End Class
