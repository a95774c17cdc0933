<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectColumns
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectColumns))
        Me.LBtitle = New System.Windows.Forms.Label
        Me.GNBsavesettings = New System.Windows.Forms.Button
        Me.GNBhelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TLPselect = New System.Windows.Forms.TableLayoutPanel
        Me.PLmain = New System.Windows.Forms.Panel
        Me.PLmain.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBtitle
        '
        Me.LBtitle.AutoSize = True
        Me.LBtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBtitle.Location = New System.Drawing.Point(44, 9)
        Me.LBtitle.Name = "LBtitle"
        Me.LBtitle.Size = New System.Drawing.Size(45, 13)
        Me.LBtitle.TabIndex = 41
        Me.LBtitle.Text = "Label1"
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.Location = New System.Drawing.Point(12, 469)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(121, 26)
        Me.GNBsavesettings.TabIndex = 48
        Me.GNBsavesettings.Text = "SAVE SETTINGS"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBsavesettings.UseVisualStyleBackColor = True
        '
        'GNBhelp
        '
        Me.GNBhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBhelp.ForeColor = System.Drawing.Color.Black
        Me.GNBhelp.Location = New System.Drawing.Point(336, 469)
        Me.GNBhelp.Name = "GNBhelp"
        Me.GNBhelp.Size = New System.Drawing.Size(29, 26)
        Me.GNBhelp.TabIndex = 50
        Me.GNBhelp.Text = "?"
        Me.GNBhelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBhelp.UseVisualStyleBackColor = True
        '
        'TLPselect
        '
        Me.TLPselect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TLPselect.AutoSize = True
        Me.TLPselect.ColumnCount = 4
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLPselect.Location = New System.Drawing.Point(0, 0)
        Me.TLPselect.Name = "TLPselect"
        Me.TLPselect.RowCount = 1
        Me.TLPselect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPselect.Size = New System.Drawing.Size(487, 39)
        Me.TLPselect.TabIndex = 0
        '
        'PLmain
        '
        Me.PLmain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLmain.AutoScroll = True
        Me.PLmain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PLmain.Controls.Add(Me.TLPselect)
        Me.PLmain.Location = New System.Drawing.Point(13, 35)
        Me.PLmain.Name = "PLmain"
        Me.PLmain.Size = New System.Drawing.Size(489, 411)
        Me.PLmain.TabIndex = 42
        '
        'SelectColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(516, 499)
        Me.Controls.Add(Me.GNBhelp)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.PLmain)
        Me.Controls.Add(Me.LBtitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelectColumns"
        Me.Text = "Select and enter matching values"
        Me.PLmain.ResumeLayout(False)
        Me.PLmain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBtitle As System.Windows.Forms.Label
    Friend WithEvents GNBsavesettings As System.Windows.Forms.Button
    Friend WithEvents GNBhelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents TLPselect As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PLmain As System.Windows.Forms.Panel
End Class
