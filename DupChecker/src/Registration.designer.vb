<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Registration))
        Me.TableMain = New System.Windows.Forms.TableLayoutPanel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TBemail2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TBemail = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TBphone1 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TBlastname = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TBfirstname = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CMBstate = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LBstate2 = New System.Windows.Forms.Label()
        Me.LBstate = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TBaddress2 = New System.Windows.Forms.TextBox()
        Me.TBcompany = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBaddress1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CMBcountry = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TBcity = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LBstate3 = New System.Windows.Forms.Label()
        Me.TBpostal = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TBexiskey = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LBwelcome = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GNBselectflatfile = New System.Windows.Forms.Button()
        Me.GNBupload = New System.Windows.Forms.Button()
        Me.GNBdeauthorize = New System.Windows.Forms.Button()
        Me.TableMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableMain
        '
        Me.TableMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableMain.ColumnCount = 4
        Me.TableMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.42331!))
        Me.TableMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.20246!))
        Me.TableMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.37423!))
        Me.TableMain.Controls.Add(Me.Label45, 3, 13)
        Me.TableMain.Controls.Add(Me.Label44, 3, 12)
        Me.TableMain.Controls.Add(Me.Label43, 2, 13)
        Me.TableMain.Controls.Add(Me.TBemail2, 1, 13)
        Me.TableMain.Controls.Add(Me.Label42, 0, 13)
        Me.TableMain.Controls.Add(Me.Label41, 2, 12)
        Me.TableMain.Controls.Add(Me.TBemail, 1, 12)
        Me.TableMain.Controls.Add(Me.Label40, 0, 12)
        Me.TableMain.Controls.Add(Me.Label35, 3, 10)
        Me.TableMain.Controls.Add(Me.Label34, 0, 10)
        Me.TableMain.Controls.Add(Me.TBphone1, 1, 10)
        Me.TableMain.Controls.Add(Me.Label33, 0, 9)
        Me.TableMain.Controls.Add(Me.Label32, 3, 9)
        Me.TableMain.Controls.Add(Me.Label31, 2, 10)
        Me.TableMain.Controls.Add(Me.Label30, 2, 9)
        Me.TableMain.Controls.Add(Me.TBlastname, 1, 9)
        Me.TableMain.Controls.Add(Me.Label29, 3, 8)
        Me.TableMain.Controls.Add(Me.Label28, 2, 8)
        Me.TableMain.Controls.Add(Me.TBfirstname, 1, 8)
        Me.TableMain.Controls.Add(Me.Label21, 0, 8)
        Me.TableMain.Controls.Add(Me.Label16, 3, 0)
        Me.TableMain.Controls.Add(Me.Label15, 2, 0)
        Me.TableMain.Controls.Add(Me.CMBstate, 1, 6)
        Me.TableMain.Controls.Add(Me.Label20, 0, 7)
        Me.TableMain.Controls.Add(Me.Label19, 3, 7)
        Me.TableMain.Controls.Add(Me.Label18, 2, 7)
        Me.TableMain.Controls.Add(Me.LBstate2, 2, 6)
        Me.TableMain.Controls.Add(Me.LBstate, 0, 6)
        Me.TableMain.Controls.Add(Me.Label13, 2, 5)
        Me.TableMain.Controls.Add(Me.Label12, 0, 5)
        Me.TableMain.Controls.Add(Me.Label11, 2, 3)
        Me.TableMain.Controls.Add(Me.Label10, 2, 2)
        Me.TableMain.Controls.Add(Me.TBaddress2, 1, 4)
        Me.TableMain.Controls.Add(Me.TBcompany, 1, 1)
        Me.TableMain.Controls.Add(Me.Label1, 0, 1)
        Me.TableMain.Controls.Add(Me.Label3, 3, 1)
        Me.TableMain.Controls.Add(Me.Label2, 0, 3)
        Me.TableMain.Controls.Add(Me.TBaddress1, 1, 3)
        Me.TableMain.Controls.Add(Me.Label4, 3, 3)
        Me.TableMain.Controls.Add(Me.Label5, 0, 2)
        Me.TableMain.Controls.Add(Me.Label6, 3, 2)
        Me.TableMain.Controls.Add(Me.CMBcountry, 1, 2)
        Me.TableMain.Controls.Add(Me.Label7, 0, 4)
        Me.TableMain.Controls.Add(Me.Label8, 3, 4)
        Me.TableMain.Controls.Add(Me.Label9, 2, 1)
        Me.TableMain.Controls.Add(Me.TBcity, 1, 5)
        Me.TableMain.Controls.Add(Me.Label17, 3, 5)
        Me.TableMain.Controls.Add(Me.LBstate3, 3, 6)
        Me.TableMain.Controls.Add(Me.TBpostal, 1, 7)
        Me.TableMain.Controls.Add(Me.Label14, 0, 0)
        Me.TableMain.Controls.Add(Me.TBexiskey, 1, 0)
        Me.TableMain.Location = New System.Drawing.Point(37, 120)
        Me.TableMain.Name = "TableMain"
        Me.TableMain.RowCount = 17
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableMain.Size = New System.Drawing.Size(686, 344)
        Me.TableMain.TabIndex = 0
        Me.TableMain.Visible = False
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(466, 320)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(207, 13)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "Please retype (verify) primary contact email"
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(466, 294)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(107, 13)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "Primary contact email"
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Red
        Me.Label43.Location = New System.Drawing.Point(447, 320)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(11, 13)
        Me.Label43.TabIndex = 21
        Me.Label43.Text = "*"
        '
        'TBemail2
        '
        Me.TBemail2.Location = New System.Drawing.Point(119, 317)
        Me.TBemail2.MaxLength = 64
        Me.TBemail2.Name = "TBemail2"
        Me.TBemail2.Size = New System.Drawing.Size(322, 20)
        Me.TBemail2.TabIndex = 17
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(49, 320)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 13)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "Verify Email:"
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(447, 294)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(11, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "*"
        '
        'TBemail
        '
        Me.TBemail.Location = New System.Drawing.Point(119, 291)
        Me.TBemail.MaxLength = 64
        Me.TBemail.Name = "TBemail"
        Me.TBemail.Size = New System.Drawing.Size(322, 20)
        Me.TBemail.TabIndex = 16
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(78, 294)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Email:"
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(466, 268)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(122, 13)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "Primary contact phone 1"
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(63, 268)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 13)
        Me.Label34.TabIndex = 19
        Me.Label34.Text = "Phone 1:"
        '
        'TBphone1
        '
        Me.TBphone1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBphone1.Location = New System.Drawing.Point(119, 265)
        Me.TBphone1.MaxLength = 16
        Me.TBphone1.Name = "TBphone1"
        Me.TBphone1.Size = New System.Drawing.Size(129, 20)
        Me.TBphone1.TabIndex = 13
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(52, 242)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "Last Name:"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(466, 242)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(134, 13)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Primary contact Last Name"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(447, 268)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 13)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "*"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(447, 242)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 13)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "*"
        '
        'TBlastname
        '
        Me.TBlastname.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBlastname.Location = New System.Drawing.Point(119, 239)
        Me.TBlastname.MaxLength = 32
        Me.TBlastname.Name = "TBlastname"
        Me.TBlastname.Size = New System.Drawing.Size(200, 20)
        Me.TBlastname.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(466, 216)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(133, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Primary contact First Name"
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(447, 216)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 13)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "*"
        '
        'TBfirstname
        '
        Me.TBfirstname.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBfirstname.Location = New System.Drawing.Point(119, 213)
        Me.TBfirstname.MaxLength = 32
        Me.TBfirstname.Name = "TBfirstname"
        Me.TBfirstname.Size = New System.Drawing.Size(200, 20)
        Me.TBfirstname.TabIndex = 11
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(53, 216)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "First Name:"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(466, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "License activation key"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(447, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "*"
        '
        'CMBstate
        '
        Me.CMBstate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CMBstate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CMBstate.FormattingEnabled = True
        Me.CMBstate.Location = New System.Drawing.Point(119, 160)
        Me.CMBstate.Name = "CMBstate"
        Me.CMBstate.Size = New System.Drawing.Size(322, 21)
        Me.CMBstate.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(46, 190)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Postal Code:"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(466, 190)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Postal Code (zip)."
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(447, 190)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 13)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "*"
        '
        'LBstate2
        '
        Me.LBstate2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LBstate2.AutoSize = True
        Me.LBstate2.ForeColor = System.Drawing.Color.Red
        Me.LBstate2.Location = New System.Drawing.Point(447, 164)
        Me.LBstate2.Name = "LBstate2"
        Me.LBstate2.Size = New System.Drawing.Size(11, 13)
        Me.LBstate2.TabIndex = 16
        Me.LBstate2.Text = "*"
        '
        'LBstate
        '
        Me.LBstate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LBstate.AutoSize = True
        Me.LBstate.Location = New System.Drawing.Point(78, 164)
        Me.LBstate.Name = "LBstate"
        Me.LBstate.Size = New System.Drawing.Size(35, 13)
        Me.LBstate.TabIndex = 15
        Me.LBstate.Text = "State:"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(447, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "*"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(86, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "City:"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(447, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "*"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(447, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "*"
        '
        'TBaddress2
        '
        Me.TBaddress2.Location = New System.Drawing.Point(119, 108)
        Me.TBaddress2.MaxLength = 64
        Me.TBaddress2.Name = "TBaddress2"
        Me.TBaddress2.Size = New System.Drawing.Size(322, 20)
        Me.TBaddress2.TabIndex = 7
        '
        'TBcompany
        '
        Me.TBcompany.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBcompany.Location = New System.Drawing.Point(119, 29)
        Me.TBcompany.MaxLength = 32
        Me.TBcompany.Name = "TBcompany"
        Me.TBcompany.Size = New System.Drawing.Size(200, 20)
        Me.TBcompany.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Company Name:"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(466, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(153, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "The name of your organization."
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Address1:"
        '
        'TBaddress1
        '
        Me.TBaddress1.Location = New System.Drawing.Point(119, 82)
        Me.TBaddress1.MaxLength = 64
        Me.TBaddress1.Name = "TBaddress1"
        Me.TBaddress1.Size = New System.Drawing.Size(322, 20)
        Me.TBaddress1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(466, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Address line 1 of your organization."
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(64, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Country :"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(466, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Select your country."
        '
        'CMBcountry
        '
        Me.CMBcountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CMBcountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CMBcountry.FormattingEnabled = True
        Me.CMBcountry.Location = New System.Drawing.Point(119, 55)
        Me.CMBcountry.Name = "CMBcountry"
        Me.CMBcountry.Size = New System.Drawing.Size(322, 21)
        Me.CMBcountry.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(59, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Address2:"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(466, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(171, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Address line 2 of your organization."
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(447, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "*"
        '
        'TBcity
        '
        Me.TBcity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBcity.Location = New System.Drawing.Point(119, 134)
        Me.TBcity.MaxLength = 32
        Me.TBcity.Name = "TBcity"
        Me.TBcity.Size = New System.Drawing.Size(239, 20)
        Me.TBcity.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(466, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "City."
        '
        'LBstate3
        '
        Me.LBstate3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LBstate3.AutoSize = True
        Me.LBstate3.Location = New System.Drawing.Point(466, 164)
        Me.LBstate3.Name = "LBstate3"
        Me.LBstate3.Size = New System.Drawing.Size(48, 13)
        Me.LBstate3.TabIndex = 14
        Me.LBstate3.Text = "US state"
        '
        'TBpostal
        '
        Me.TBpostal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBpostal.Location = New System.Drawing.Point(119, 187)
        Me.TBpostal.MaxLength = 32
        Me.TBpostal.Name = "TBpostal"
        Me.TBpostal.Size = New System.Drawing.Size(200, 20)
        Me.TBpostal.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(45, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Product Key:"
        '
        'TBexiskey
        '
        Me.TBexiskey.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TBexiskey.Location = New System.Drawing.Point(119, 3)
        Me.TBexiskey.MaxLength = 10
        Me.TBexiskey.Name = "TBexiskey"
        Me.TBexiskey.Size = New System.Drawing.Size(200, 20)
        Me.TBexiskey.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel4.Location = New System.Drawing.Point(12, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(73, 77)
        Me.Panel4.TabIndex = 10
        '
        'LBwelcome
        '
        Me.LBwelcome.AutoSize = True
        Me.LBwelcome.Location = New System.Drawing.Point(116, 3)
        Me.LBwelcome.MaximumSize = New System.Drawing.Size(640, 40)
        Me.LBwelcome.Name = "LBwelcome"
        Me.LBwelcome.Size = New System.Drawing.Size(607, 26)
        Me.LBwelcome.TabIndex = 11
        Me.LBwelcome.Text = resources.GetString("LBwelcome.Text")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(742, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GNBselectflatfile
        '
        Me.GNBselectflatfile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GNBselectflatfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectflatfile.Location = New System.Drawing.Point(119, 55)
        Me.GNBselectflatfile.Name = "GNBselectflatfile"
        Me.GNBselectflatfile.Size = New System.Drawing.Size(276, 26)
        Me.GNBselectflatfile.TabIndex = 54
        Me.GNBselectflatfile.Text = "Connect to seltevan server"
        Me.GNBselectflatfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBselectflatfile.UseVisualStyleBackColor = True
        '
        'GNBupload
        '
        Me.GNBupload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBupload.BackColor = System.Drawing.Color.ForestGreen
        Me.GNBupload.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBupload.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.GNBupload.Location = New System.Drawing.Point(37, 499)
        Me.GNBupload.Name = "GNBupload"
        Me.GNBupload.Size = New System.Drawing.Size(216, 23)
        Me.GNBupload.TabIndex = 55
        Me.GNBupload.Text = "Update / Submit Registration"
        Me.GNBupload.UseVisualStyleBackColor = False
        Me.GNBupload.Visible = False
        '
        'GNBdeauthorize
        '
        Me.GNBdeauthorize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GNBdeauthorize.BackColor = System.Drawing.Color.Crimson
        Me.GNBdeauthorize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBdeauthorize.ForeColor = System.Drawing.SystemColors.Window
        Me.GNBdeauthorize.Location = New System.Drawing.Point(630, 499)
        Me.GNBdeauthorize.Name = "GNBdeauthorize"
        Me.GNBdeauthorize.Size = New System.Drawing.Size(93, 23)
        Me.GNBdeauthorize.TabIndex = 56
        Me.GNBdeauthorize.Text = "Deactivate"
        Me.GNBdeauthorize.UseVisualStyleBackColor = False
        Me.GNBdeauthorize.Visible = False
        '
        'Registration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 559)
        Me.Controls.Add(Me.GNBdeauthorize)
        Me.Controls.Add(Me.GNBupload)
        Me.Controls.Add(Me.TableMain)
        Me.Controls.Add(Me.GNBselectflatfile)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LBwelcome)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Registration"
        Me.Text = "License and Registration Seltevan Echo 64"
        Me.TableMain.ResumeLayout(False)
        Me.TableMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TBcompany As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LBwelcome As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBaddress1 As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMBcountry As System.Windows.Forms.ComboBox
    Friend WithEvents TBaddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TBcity As System.Windows.Forms.TextBox
    Friend WithEvents LBstate3 As System.Windows.Forms.Label
    Friend WithEvents LBstate As System.Windows.Forms.Label
    Friend WithEvents CMBstate As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LBstate2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TBpostal As System.Windows.Forms.TextBox
    Friend WithEvents TBexiskey As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TBlastname As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TBfirstname As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TBphone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TBemail As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TBemail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Private WithEvents GNBselectflatfile As System.Windows.Forms.Button
    Friend WithEvents GNBdeauthorize As System.Windows.Forms.Button
    Friend WithEvents GNBupload As System.Windows.Forms.Button
End Class
