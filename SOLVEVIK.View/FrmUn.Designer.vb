<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUn))
        Me.BTSave = New System.Windows.Forms.Button()
        Me.BTedit = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.BTCancel = New System.Windows.Forms.Button()
        Me.GBaltitude = New System.Windows.Forms.GroupBox()
        Me.BTpath = New System.Windows.Forms.Button()
        Me.GBatmosphericPressure = New System.Windows.Forms.GroupBox()
        Me.GBflow = New System.Windows.Forms.GroupBox()
        Me.GBpressure = New System.Windows.Forms.GroupBox()
        Me.GBtemperature = New System.Windows.Forms.GroupBox()
        Me.Tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.GBpower = New System.Windows.Forms.GroupBox()
        Me.Tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTSave
        '
        Me.BTSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSave.Location = New System.Drawing.Point(788, 290)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(101, 26)
        Me.BTSave.TabIndex = 70
        Me.BTSave.Text = "BTSave"
        Me.BTSave.UseVisualStyleBackColor = False
        '
        'BTedit
        '
        Me.BTedit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTedit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTedit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTedit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTedit.Location = New System.Drawing.Point(788, 258)
        Me.BTedit.Name = "BTedit"
        Me.BTedit.Size = New System.Drawing.Size(101, 26)
        Me.BTedit.TabIndex = 60
        Me.BTedit.Text = "BTedit"
        Me.BTedit.UseVisualStyleBackColor = False
        '
        'BTexit
        '
        Me.BTexit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexit.Location = New System.Drawing.Point(739, 354)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 1000
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'BTCancel
        '
        Me.BTCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTCancel.Location = New System.Drawing.Point(788, 322)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(101, 26)
        Me.BTCancel.TabIndex = 80
        Me.BTCancel.Text = "BTCancel"
        Me.BTCancel.UseVisualStyleBackColor = False
        '
        'GBaltitude
        '
        Me.GBaltitude.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBaltitude.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBaltitude.Enabled = False
        Me.GBaltitude.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBaltitude.Location = New System.Drawing.Point(3, 3)
        Me.GBaltitude.Name = "GBaltitude"
        Me.GBaltitude.Size = New System.Drawing.Size(114, 367)
        Me.GBaltitude.TabIndex = 1002
        Me.GBaltitude.TabStop = False
        Me.GBaltitude.Tag = "5"
        Me.GBaltitude.Text = "GBaltitude"
        '
        'BTpath
        '
        Me.BTpath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTpath.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTpath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTpath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTpath.Location = New System.Drawing.Point(784, 12)
        Me.BTpath.Name = "BTpath"
        Me.BTpath.Size = New System.Drawing.Size(101, 26)
        Me.BTpath.TabIndex = 2000
        Me.BTpath.Text = "BTpath"
        Me.BTpath.UseVisualStyleBackColor = False
        '
        'GBatmosphericPressure
        '
        Me.GBatmosphericPressure.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBatmosphericPressure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBatmosphericPressure.Enabled = False
        Me.GBatmosphericPressure.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBatmosphericPressure.Location = New System.Drawing.Point(123, 3)
        Me.GBatmosphericPressure.Name = "GBatmosphericPressure"
        Me.GBatmosphericPressure.Size = New System.Drawing.Size(114, 367)
        Me.GBatmosphericPressure.TabIndex = 1003
        Me.GBatmosphericPressure.TabStop = False
        Me.GBatmosphericPressure.Tag = "1"
        Me.GBatmosphericPressure.Text = "GBatmosphericPressure"
        '
        'GBflow
        '
        Me.GBflow.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBflow.Enabled = False
        Me.GBflow.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBflow.Location = New System.Drawing.Point(243, 3)
        Me.GBflow.Name = "GBflow"
        Me.GBflow.Size = New System.Drawing.Size(114, 367)
        Me.GBflow.TabIndex = 1003
        Me.GBflow.TabStop = False
        Me.GBflow.Tag = "2"
        Me.GBflow.Text = "GBflow"
        '
        'GBpressure
        '
        Me.GBpressure.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBpressure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBpressure.Enabled = False
        Me.GBpressure.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBpressure.Location = New System.Drawing.Point(483, 3)
        Me.GBpressure.Name = "GBpressure"
        Me.GBpressure.Size = New System.Drawing.Size(114, 367)
        Me.GBpressure.TabIndex = 1003
        Me.GBpressure.TabStop = False
        Me.GBpressure.Tag = "4"
        Me.GBpressure.Text = "GBpressure"
        '
        'GBtemperature
        '
        Me.GBtemperature.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBtemperature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBtemperature.Enabled = False
        Me.GBtemperature.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBtemperature.Location = New System.Drawing.Point(603, 3)
        Me.GBtemperature.Name = "GBtemperature"
        Me.GBtemperature.Size = New System.Drawing.Size(114, 367)
        Me.GBtemperature.TabIndex = 1004
        Me.GBtemperature.TabStop = False
        Me.GBtemperature.Tag = "3"
        Me.GBtemperature.Text = "GBtemperature"
        '
        'Tlp
        '
        Me.Tlp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tlp.ColumnCount = 6
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tlp.Controls.Add(Me.GBaltitude, 0, 0)
        Me.Tlp.Controls.Add(Me.GBatmosphericPressure, 1, 0)
        Me.Tlp.Controls.Add(Me.GBflow, 2, 0)
        Me.Tlp.Controls.Add(Me.GBpower, 3, 0)
        Me.Tlp.Controls.Add(Me.GBpressure, 4, 0)
        Me.Tlp.Controls.Add(Me.GBtemperature, 5, 0)
        Me.Tlp.Location = New System.Drawing.Point(12, 12)
        Me.Tlp.Name = "Tlp"
        Me.Tlp.RowCount = 1
        Me.Tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp.Size = New System.Drawing.Size(720, 373)
        Me.Tlp.TabIndex = 2001
        '
        'GBpower
        '
        Me.GBpower.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBpower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBpower.Enabled = False
        Me.GBpower.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBpower.Location = New System.Drawing.Point(363, 3)
        Me.GBpower.Name = "GBpower"
        Me.GBpower.Size = New System.Drawing.Size(114, 367)
        Me.GBpower.TabIndex = 1005
        Me.GBpower.TabStop = False
        Me.GBpower.Tag = "18"
        Me.GBpower.Text = "GBpower"
        '
        'FrmUn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(897, 394)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tlp)
        Me.Controls.Add(Me.BTpath)
        Me.Controls.Add(Me.BTCancel)
        Me.Controls.Add(Me.BTexit)
        Me.Controls.Add(Me.BTSave)
        Me.Controls.Add(Me.BTedit)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit"
        Me.Tlp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents BTSave As System.Windows.Forms.Button
    Public WithEvents BTedit As System.Windows.Forms.Button
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents BTCancel As System.Windows.Forms.Button
    Public WithEvents GBaltitude As System.Windows.Forms.GroupBox
    Public WithEvents BTpath As System.Windows.Forms.Button
    Public WithEvents GBatmosphericPressure As System.Windows.Forms.GroupBox
    Public WithEvents GBflow As System.Windows.Forms.GroupBox
    Public WithEvents GBpressure As System.Windows.Forms.GroupBox
    Public WithEvents GBtemperature As System.Windows.Forms.GroupBox
    Friend WithEvents Tlp As System.Windows.Forms.TableLayoutPanel
    Public WithEvents GBpower As System.Windows.Forms.GroupBox

End Class
