<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMlanguage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMlanguage))
        Me.BTSave = New System.Windows.Forms.Button()
        Me.BTedit = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.BTCancel = New System.Windows.Forms.Button()
        Me.RB_ENG = New System.Windows.Forms.RadioButton()
        Me.RB_ITA = New System.Windows.Forms.RadioButton()
        Me.RB_ESP = New System.Windows.Forms.RadioButton()
        Me.RB_POR = New System.Windows.Forms.RadioButton()
        Me.GBinitial = New System.Windows.Forms.GroupBox()
        Me.BTpath = New System.Windows.Forms.Button()
        Me.GBinitial.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTSave
        '
        Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSave.Location = New System.Drawing.Point(296, 325)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(101, 26)
        Me.BTSave.TabIndex = 70
        Me.BTSave.Text = "BTSave"
        Me.BTSave.UseVisualStyleBackColor = False
        '
        'BTedit
        '
        Me.BTedit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTedit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTedit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTedit.Location = New System.Drawing.Point(296, 293)
        Me.BTedit.Name = "BTedit"
        Me.BTedit.Size = New System.Drawing.Size(101, 26)
        Me.BTedit.TabIndex = 60
        Me.BTedit.Text = "BTedit"
        Me.BTedit.UseVisualStyleBackColor = False
        '
        'BTexit
        '
        Me.BTexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexit.Location = New System.Drawing.Point(247, 389)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 1000
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'BTCancel
        '
        Me.BTCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTCancel.Location = New System.Drawing.Point(296, 357)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(101, 26)
        Me.BTCancel.TabIndex = 80
        Me.BTCancel.Text = "BTCancel"
        Me.BTCancel.UseVisualStyleBackColor = False
        '
        'RB_ENG
        '
        Me.RB_ENG.AutoSize = True
        Me.RB_ENG.Image = My.Resources.Resources.UnitedKingdomFlagM
        Me.RB_ENG.Location = New System.Drawing.Point(6, 21)
        Me.RB_ENG.Name = "RB_ENG"
        Me.RB_ENG.Size = New System.Drawing.Size(189, 80)
        Me.RB_ENG.TabIndex = 10
        Me.RB_ENG.TabStop = True
        Me.RB_ENG.Tag = "ENG"
        Me.RB_ENG.Text = "English"
        Me.RB_ENG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RB_ENG.UseVisualStyleBackColor = True
        '
        'RB_ITA
        '
        Me.RB_ITA.AutoSize = True
        Me.RB_ITA.Image = My.Resources.Resources.ItalyFlagM
        Me.RB_ITA.Location = New System.Drawing.Point(6, 193)
        Me.RB_ITA.Name = "RB_ITA"
        Me.RB_ITA.Size = New System.Drawing.Size(187, 80)
        Me.RB_ITA.TabIndex = 30
        Me.RB_ITA.TabStop = True
        Me.RB_ITA.Tag = "ITA"
        Me.RB_ITA.Text = "Italiano"
        Me.RB_ITA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RB_ITA.UseVisualStyleBackColor = True
        '
        'RB_ESP
        '
        Me.RB_ESP.AutoSize = True
        Me.RB_ESP.Image = My.Resources.Resources.SpainFlagM
        Me.RB_ESP.Location = New System.Drawing.Point(6, 107)
        Me.RB_ESP.Name = "RB_ESP"
        Me.RB_ESP.Size = New System.Drawing.Size(193, 80)
        Me.RB_ESP.TabIndex = 20
        Me.RB_ESP.TabStop = True
        Me.RB_ESP.Tag = "ESP"
        Me.RB_ESP.Text = "Español"
        Me.RB_ESP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RB_ESP.UseVisualStyleBackColor = True
        '
        'RB_POR
        '
        Me.RB_POR.AutoSize = True
        Me.RB_POR.Image = My.Resources.Resources.BrazilFlagM
        Me.RB_POR.Location = New System.Drawing.Point(6, 279)
        Me.RB_POR.Name = "RB_POR"
        Me.RB_POR.Size = New System.Drawing.Size(205, 80)
        Me.RB_POR.TabIndex = 40
        Me.RB_POR.TabStop = True
        Me.RB_POR.Tag = "POR"
        Me.RB_POR.Text = "Português"
        Me.RB_POR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RB_POR.UseVisualStyleBackColor = True
        '
        'GBinitial
        '
        Me.GBinitial.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBinitial.Controls.Add(Me.RB_ENG)
        Me.GBinitial.Controls.Add(Me.RB_ITA)
        Me.GBinitial.Controls.Add(Me.RB_POR)
        Me.GBinitial.Controls.Add(Me.RB_ESP)
        Me.GBinitial.Enabled = False
        Me.GBinitial.Location = New System.Drawing.Point(12, 12)
        Me.GBinitial.Name = "GBinitial"
        Me.GBinitial.Size = New System.Drawing.Size(228, 371)
        Me.GBinitial.TabIndex = 1002
        Me.GBinitial.TabStop = False
        '
        'BTpath
        '
        Me.BTpath.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTpath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTpath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTpath.Location = New System.Drawing.Point(292, 12)
        Me.BTpath.Name = "BTpath"
        Me.BTpath.Size = New System.Drawing.Size(101, 26)
        Me.BTpath.TabIndex = 2000
        Me.BTpath.Text = "BTpath"
        Me.BTpath.UseVisualStyleBackColor = False
        '
        'FRMlanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(405, 429)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTpath)
        Me.Controls.Add(Me.GBinitial)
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
        Me.Name = "FRMlanguage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Language"
        Me.GBinitial.ResumeLayout(False)
        Me.GBinitial.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents BTSave As System.Windows.Forms.Button
    Public WithEvents BTedit As System.Windows.Forms.Button
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents BTCancel As System.Windows.Forms.Button
    Public WithEvents RB_ENG As System.Windows.Forms.RadioButton
    Public WithEvents RB_ITA As System.Windows.Forms.RadioButton
    Public WithEvents RB_ESP As System.Windows.Forms.RadioButton
    Public WithEvents RB_POR As System.Windows.Forms.RadioButton
    Public WithEvents GBinitial As System.Windows.Forms.GroupBox
    Public WithEvents BTpath As System.Windows.Forms.Button
End Class
