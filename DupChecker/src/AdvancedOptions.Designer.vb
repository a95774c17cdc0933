<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedOptions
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdvancedOptions))
        Me.TLPselect = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBreportinginterval = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GNBgeneral = New System.Windows.Forms.Button()
        Me.GNBname = New System.Windows.Forms.Button()
        Me.GNBsavesettings = New System.Windows.Forms.Button()
        Me.GNBedithonorific = New System.Windows.Forms.Button()
        Me.GNBeditarticles = New System.Windows.Forms.Button()
        Me.GNBeditcustom = New System.Windows.Forms.Button()
        Me.GNBeditsynonyms = New System.Windows.Forms.Button()
        Me.GNBshowhonorific = New System.Windows.Forms.Button()
        Me.GNBlistarticles = New System.Windows.Forms.Button()
        Me.GNBlistcustom = New System.Windows.Forms.Button()
        Me.GNBshowsynonyms = New System.Windows.Forms.Button()
        Me.GNBhelp = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TLPselect
        '
        Me.TLPselect.AutoSize = True
        Me.TLPselect.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TLPselect.ColumnCount = 1
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPselect.Location = New System.Drawing.Point(16, 73)
        Me.TLPselect.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TLPselect.Name = "TLPselect"
        Me.TLPselect.RowCount = 1
        Me.TLPselect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPselect.Size = New System.Drawing.Size(455, 37)
        Me.TLPselect.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(880, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(699, 17)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "# of chars match = For two (2) entries to be considered must have this number of " & _
            "starting characters identical."
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 369)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 17)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Report every "
        '
        'TBreportinginterval
        '
        Me.TBreportinginterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBreportinginterval.Location = New System.Drawing.Point(197, 366)
        Me.TBreportinginterval.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TBreportinginterval.Mask = "00000"
        Me.TBreportinginterval.Name = "TBreportinginterval"
        Me.TBreportinginterval.Size = New System.Drawing.Size(43, 22)
        Me.TBreportinginterval.TabIndex = 52
        Me.TBreportinginterval.ValidatingType = GetType(Integer)
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 369)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "records."
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GNBgeneral)
        Me.GroupBox1.Controls.Add(Me.GNBname)
        Me.GroupBox1.Location = New System.Drawing.Point(644, 133)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(337, 164)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adjust Defaults"
        '
        'GNBgeneral
        '
        Me.GNBgeneral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBgeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBgeneral.Location = New System.Drawing.Point(53, 100)
        Me.GNBgeneral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBgeneral.Name = "GNBgeneral"
        Me.GNBgeneral.Size = New System.Drawing.Size(233, 28)
        Me.GNBgeneral.TabIndex = 59
        Me.GNBgeneral.Text = "Defaults For General Search"
        Me.GNBgeneral.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBgeneral.UseVisualStyleBackColor = True
        '
        'GNBname
        '
        Me.GNBname.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBname.Location = New System.Drawing.Point(53, 43)
        Me.GNBname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBname.Name = "GNBname"
        Me.GNBname.Size = New System.Drawing.Size(233, 28)
        Me.GNBname.TabIndex = 58
        Me.GNBname.Text = "Defaults For Name Search"
        Me.GNBname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBname.UseVisualStyleBackColor = True
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.Location = New System.Drawing.Point(383, 394)
        Me.GNBsavesettings.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(220, 32)
        Me.GNBsavesettings.TabIndex = 57
        Me.GNBsavesettings.Text = "SAVE SETTINGS"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBsavesettings.UseVisualStyleBackColor = True
        '
        'GNBedithonorific
        '
        Me.GNBedithonorific.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBedithonorific.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBedithonorific.Location = New System.Drawing.Point(397, 133)
        Me.GNBedithonorific.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBedithonorific.Name = "GNBedithonorific"
        Me.GNBedithonorific.Size = New System.Drawing.Size(191, 32)
        Me.GNBedithonorific.TabIndex = 58
        Me.GNBedithonorific.Text = "Edit Titles"
        Me.GNBedithonorific.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBedithonorific.UseVisualStyleBackColor = True
        '
        'GNBeditarticles
        '
        Me.GNBeditarticles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBeditarticles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBeditarticles.Location = New System.Drawing.Point(397, 196)
        Me.GNBeditarticles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBeditarticles.Name = "GNBeditarticles"
        Me.GNBeditarticles.Size = New System.Drawing.Size(191, 32)
        Me.GNBeditarticles.TabIndex = 59
        Me.GNBeditarticles.Text = "Edit Articles"
        Me.GNBeditarticles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBeditarticles.UseVisualStyleBackColor = True
        '
        'GNBeditcustom
        '
        Me.GNBeditcustom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBeditcustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBeditcustom.Location = New System.Drawing.Point(397, 256)
        Me.GNBeditcustom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBeditcustom.Name = "GNBeditcustom"
        Me.GNBeditcustom.Size = New System.Drawing.Size(191, 32)
        Me.GNBeditcustom.TabIndex = 60
        Me.GNBeditcustom.Text = "Edit Custom Values"
        Me.GNBeditcustom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBeditcustom.UseVisualStyleBackColor = True
        '
        'GNBeditsynonyms
        '
        Me.GNBeditsynonyms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBeditsynonyms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBeditsynonyms.Location = New System.Drawing.Point(397, 320)
        Me.GNBeditsynonyms.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBeditsynonyms.Name = "GNBeditsynonyms"
        Me.GNBeditsynonyms.Size = New System.Drawing.Size(191, 32)
        Me.GNBeditsynonyms.TabIndex = 61
        Me.GNBeditsynonyms.Text = "Edit Synonyms"
        Me.GNBeditsynonyms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBeditsynonyms.UseVisualStyleBackColor = True
        '
        'GNBshowhonorific
        '
        Me.GNBshowhonorific.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBshowhonorific.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBshowhonorific.Location = New System.Drawing.Point(99, 133)
        Me.GNBshowhonorific.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBshowhonorific.Name = "GNBshowhonorific"
        Me.GNBshowhonorific.Size = New System.Drawing.Size(191, 32)
        Me.GNBshowhonorific.TabIndex = 62
        Me.GNBshowhonorific.Text = "Show Titles"
        Me.GNBshowhonorific.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBshowhonorific.UseVisualStyleBackColor = True
        '
        'GNBlistarticles
        '
        Me.GNBlistarticles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBlistarticles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBlistarticles.Location = New System.Drawing.Point(97, 196)
        Me.GNBlistarticles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBlistarticles.Name = "GNBlistarticles"
        Me.GNBlistarticles.Size = New System.Drawing.Size(191, 32)
        Me.GNBlistarticles.TabIndex = 63
        Me.GNBlistarticles.Text = "Show list of articles"
        Me.GNBlistarticles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBlistarticles.UseVisualStyleBackColor = True
        '
        'GNBlistcustom
        '
        Me.GNBlistcustom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBlistcustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBlistcustom.Location = New System.Drawing.Point(99, 256)
        Me.GNBlistcustom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBlistcustom.Name = "GNBlistcustom"
        Me.GNBlistcustom.Size = New System.Drawing.Size(191, 32)
        Me.GNBlistcustom.TabIndex = 64
        Me.GNBlistcustom.Text = "Show list of custom values"
        Me.GNBlistcustom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBlistcustom.UseVisualStyleBackColor = True
        '
        'GNBshowsynonyms
        '
        Me.GNBshowsynonyms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBshowsynonyms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBshowsynonyms.Location = New System.Drawing.Point(99, 320)
        Me.GNBshowsynonyms.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBshowsynonyms.Name = "GNBshowsynonyms"
        Me.GNBshowsynonyms.Size = New System.Drawing.Size(191, 32)
        Me.GNBshowsynonyms.TabIndex = 65
        Me.GNBshowsynonyms.Text = "Show list of synonyms"
        Me.GNBshowsynonyms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBshowsynonyms.UseVisualStyleBackColor = True
        '
        'GNBhelp
        '
        Me.GNBhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GNBhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBhelp.ForeColor = System.Drawing.Color.Black
        Me.GNBhelp.Location = New System.Drawing.Point(965, 15)
        Me.GNBhelp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GNBhelp.Name = "GNBhelp"
        Me.GNBhelp.Size = New System.Drawing.Size(39, 32)
        Me.GNBhelp.TabIndex = 66
        Me.GNBhelp.Text = "?"
        Me.GNBhelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBhelp.UseVisualStyleBackColor = True
        '
        'AdvancedOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1020, 441)
        Me.Controls.Add(Me.GNBhelp)
        Me.Controls.Add(Me.GNBshowsynonyms)
        Me.Controls.Add(Me.GNBlistcustom)
        Me.Controls.Add(Me.GNBlistarticles)
        Me.Controls.Add(Me.GNBshowhonorific)
        Me.Controls.Add(Me.GNBeditsynonyms)
        Me.Controls.Add(Me.GNBeditcustom)
        Me.Controls.Add(Me.GNBeditarticles)
        Me.Controls.Add(Me.GNBedithonorific)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBreportinginterval)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TLPselect)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "AdvancedOptions"
        Me.Text = "Advanced Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TLPselect As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBreportinginterval As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GNBsavesettings As System.Windows.Forms.Button
    Friend WithEvents GNBname As System.Windows.Forms.Button
    Friend WithEvents GNBgeneral As System.Windows.Forms.Button
    Friend WithEvents GNBedithonorific As System.Windows.Forms.Button
    Friend WithEvents GNBeditarticles As System.Windows.Forms.Button
    Friend WithEvents GNBeditcustom As System.Windows.Forms.Button
    Friend WithEvents GNBeditsynonyms As System.Windows.Forms.Button
    Friend WithEvents GNBshowhonorific As System.Windows.Forms.Button
    Friend WithEvents GNBlistarticles As System.Windows.Forms.Button
    Friend WithEvents GNBlistcustom As System.Windows.Forms.Button
    Friend WithEvents GNBshowsynonyms As System.Windows.Forms.Button
    Friend WithEvents GNBhelp As System.Windows.Forms.Button
End Class
