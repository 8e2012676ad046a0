<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMregister
   Inherits System.Windows.Forms.Form

   'Form substitui Dispose para limpar a lista de componentes.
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

   'Exigido pelo Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
   'Pode ser modificado usando o Windows Form Designer.  
   'Não o modifique usando o editor de códigos.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMregister))
      Me.BTSave = New System.Windows.Forms.Button()
      Me.BTedit = New System.Windows.Forms.Button()
      Me.BTexit = New System.Windows.Forms.Button()
      Me.BTCancel = New System.Windows.Forms.Button()
      Me.DGVprincipal = New System.Windows.Forms.DataGridView()
      Me.BTrefresh = New System.Windows.Forms.Button()
      CType(Me.DGVprincipal, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'BTSave
      '
      Me.BTSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
      Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
      Me.BTSave.Location = New System.Drawing.Point(167, 115)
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
      Me.BTedit.Location = New System.Drawing.Point(167, 83)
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
      Me.BTexit.Location = New System.Drawing.Point(118, 179)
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
      Me.BTCancel.Location = New System.Drawing.Point(167, 147)
      Me.BTCancel.Name = "BTCancel"
      Me.BTCancel.Size = New System.Drawing.Size(101, 26)
      Me.BTCancel.TabIndex = 80
      Me.BTCancel.Text = "BTCancel"
      Me.BTCancel.UseVisualStyleBackColor = False
      '
      'DGVprincipal
      '
      Me.DGVprincipal.AllowUserToAddRows = False
      Me.DGVprincipal.AllowUserToDeleteRows = False
      Me.DGVprincipal.AllowUserToResizeColumns = False
      Me.DGVprincipal.AllowUserToResizeRows = False
      DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightGray
      Me.DGVprincipal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
      Me.DGVprincipal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.DGVprincipal.BackgroundColor = System.Drawing.SystemColors.ScrollBar
      DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
      DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGVprincipal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
      Me.DGVprincipal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.DGVprincipal.EnableHeadersVisualStyles = False
      Me.DGVprincipal.Location = New System.Drawing.Point(12, 12)
      Me.DGVprincipal.MultiSelect = False
      Me.DGVprincipal.Name = "DGVprincipal"
      Me.DGVprincipal.ReadOnly = True
      DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
      DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGVprincipal.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
      Me.DGVprincipal.RowHeadersVisible = False
      Me.DGVprincipal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.DGVprincipal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Me.DGVprincipal.Size = New System.Drawing.Size(100, 200)
      Me.DGVprincipal.TabIndex = 1001
      '
      'BTrefresh
      '
      Me.BTrefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BTrefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.BTrefresh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.BTrefresh.ForeColor = System.Drawing.SystemColors.ControlText
      Me.BTrefresh.Location = New System.Drawing.Point(167, 51)
      Me.BTrefresh.Name = "BTrefresh"
      Me.BTrefresh.Size = New System.Drawing.Size(101, 26)
      Me.BTrefresh.TabIndex = 1002
      Me.BTrefresh.Text = "BTrefresh"
      Me.BTrefresh.UseVisualStyleBackColor = False
      '
      'FRMregister
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.SystemColors.Control
      Me.ClientSize = New System.Drawing.Size(276, 219)
      Me.ControlBox = False
      Me.Controls.Add(Me.BTrefresh)
      Me.Controls.Add(Me.DGVprincipal)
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
      Me.Name = "FRMregister"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.Text = "FRMregister"
      CType(Me.DGVprincipal, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Public WithEvents BTSave As System.Windows.Forms.Button
   Public WithEvents BTedit As System.Windows.Forms.Button
   Public WithEvents BTexit As System.Windows.Forms.Button
   Public WithEvents BTCancel As System.Windows.Forms.Button
   Public WithEvents DGVprincipal As System.Windows.Forms.DataGridView
   Public WithEvents BTrefresh As System.Windows.Forms.Button
End Class
