<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMteste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMteste))
        Me.BTSave = New System.Windows.Forms.Button()
        Me.BTedit = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.BTCancel = New System.Windows.Forms.Button()
        Me.RbProduction = New System.Windows.Forms.RadioButton()
        Me.RbTest = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'BTSave
        '
        Me.BTSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSave.Location = New System.Drawing.Point(233, 44)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(101, 26)
        Me.BTSave.TabIndex = 70
        Me.BTSave.Text = "BTSave"
        Me.BTSave.UseVisualStyleBackColor = False
        '
        'BTedit
        '
        Me.BTedit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTedit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTedit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTedit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTedit.Location = New System.Drawing.Point(233, 12)
        Me.BTedit.Name = "BTedit"
        Me.BTedit.Size = New System.Drawing.Size(101, 26)
        Me.BTedit.TabIndex = 60
        Me.BTedit.Text = "BTedit"
        Me.BTedit.UseVisualStyleBackColor = False
        '
        'BTexit
        '
        Me.BTexit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexit.Location = New System.Drawing.Point(184, 108)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 1000
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'BTCancel
        '
        Me.BTCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTCancel.Location = New System.Drawing.Point(233, 76)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(101, 26)
        Me.BTCancel.TabIndex = 80
        Me.BTCancel.Text = "BTCancel"
        Me.BTCancel.UseVisualStyleBackColor = False
        '
        'RbProduction
        '
        Me.RbProduction.AutoSize = True
        Me.RbProduction.Enabled = False
        Me.RbProduction.Location = New System.Drawing.Point(12, 15)
        Me.RbProduction.Name = "RbProduction"
        Me.RbProduction.Size = New System.Drawing.Size(104, 20)
        Me.RbProduction.TabIndex = 10
        Me.RbProduction.TabStop = True
        Me.RbProduction.Text = "RbProduction"
        Me.RbProduction.UseVisualStyleBackColor = True
        '
        'RbTest
        '
        Me.RbTest.AutoSize = True
        Me.RbTest.Enabled = False
        Me.RbTest.Location = New System.Drawing.Point(12, 47)
        Me.RbTest.Name = "RbTest"
        Me.RbTest.Size = New System.Drawing.Size(66, 20)
        Me.RbTest.TabIndex = 20
        Me.RbTest.TabStop = True
        Me.RbTest.Text = "RbTest"
        Me.RbTest.UseVisualStyleBackColor = True
        '
        'FRMteste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(345, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.RbTest)
        Me.Controls.Add(Me.RbProduction)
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
        Me.Name = "FRMteste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FRMteste"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents BTSave As System.Windows.Forms.Button
    Public WithEvents BTedit As System.Windows.Forms.Button
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents BTCancel As System.Windows.Forms.Button
    Friend WithEvents RbProduction As System.Windows.Forms.RadioButton
    Friend WithEvents RbTest As System.Windows.Forms.RadioButton
End Class
