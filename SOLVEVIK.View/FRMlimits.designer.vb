<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMlimits
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMlimits))
        Me.LBlimit_pe = New System.Windows.Forms.Label()
        Me.TBlimit_V_pos = New System.Windows.Forms.TextBox()
        Me.LBlimit_V_pos = New System.Windows.Forms.Label()
        Me.TBlimit_V_neg = New System.Windows.Forms.TextBox()
        Me.LBlimit_V_neg = New System.Windows.Forms.Label()
        Me.TBlimit_pe_pos = New System.Windows.Forms.TextBox()
        Me.LBlimit_pe_pos = New System.Windows.Forms.Label()
        Me.TBlimit_pe_neg = New System.Windows.Forms.TextBox()
        Me.LBlimit_pe_neg = New System.Windows.Forms.Label()
        Me.TBlimit_pe = New System.Windows.Forms.TextBox()
        Me.GBlimits = New System.Windows.Forms.GroupBox()
        Me.LBunit_limit_pe = New System.Windows.Forms.Label()
        Me.LBunit_limit_V_pos = New System.Windows.Forms.Label()
        Me.LBunit_limit_V_neg = New System.Windows.Forms.Label()
        Me.LBunit_limit_pe_pos = New System.Windows.Forms.Label()
        Me.LBunit_limit_pe_neg = New System.Windows.Forms.Label()
        Me.BTSave = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.GBlimits.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBlimit_pe
        '
        Me.LBlimit_pe.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBlimit_pe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBlimit_pe.Location = New System.Drawing.Point(6, 33)
        Me.LBlimit_pe.Name = "LBlimit_pe"
        Me.LBlimit_pe.Size = New System.Drawing.Size(276, 24)
        Me.LBlimit_pe.TabIndex = 2001
        Me.LBlimit_pe.Text = "LBlimit_pe"
        Me.LBlimit_pe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBlimit_V_pos
        '
        Me.TBlimit_V_pos.BackColor = System.Drawing.SystemColors.Window
        Me.TBlimit_V_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBlimit_V_pos.Location = New System.Drawing.Point(288, 63)
        Me.TBlimit_V_pos.MaxLength = 10
        Me.TBlimit_V_pos.Name = "TBlimit_V_pos"
        Me.TBlimit_V_pos.Size = New System.Drawing.Size(56, 22)
        Me.TBlimit_V_pos.TabIndex = 310
        Me.TBlimit_V_pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBlimit_V_pos
        '
        Me.LBlimit_V_pos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBlimit_V_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBlimit_V_pos.Location = New System.Drawing.Point(6, 61)
        Me.LBlimit_V_pos.Name = "LBlimit_V_pos"
        Me.LBlimit_V_pos.Size = New System.Drawing.Size(276, 24)
        Me.LBlimit_V_pos.TabIndex = 2003
        Me.LBlimit_V_pos.Text = "LBlimit_V_pos"
        Me.LBlimit_V_pos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBlimit_V_neg
        '
        Me.TBlimit_V_neg.BackColor = System.Drawing.SystemColors.Window
        Me.TBlimit_V_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBlimit_V_neg.Location = New System.Drawing.Point(288, 91)
        Me.TBlimit_V_neg.MaxLength = 10
        Me.TBlimit_V_neg.Name = "TBlimit_V_neg"
        Me.TBlimit_V_neg.Size = New System.Drawing.Size(56, 22)
        Me.TBlimit_V_neg.TabIndex = 315
        Me.TBlimit_V_neg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBlimit_V_neg
        '
        Me.LBlimit_V_neg.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBlimit_V_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBlimit_V_neg.Location = New System.Drawing.Point(6, 89)
        Me.LBlimit_V_neg.Name = "LBlimit_V_neg"
        Me.LBlimit_V_neg.Size = New System.Drawing.Size(276, 24)
        Me.LBlimit_V_neg.TabIndex = 2005
        Me.LBlimit_V_neg.Text = "LBlimit_V_neg"
        Me.LBlimit_V_neg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBlimit_pe_pos
        '
        Me.TBlimit_pe_pos.BackColor = System.Drawing.SystemColors.Window
        Me.TBlimit_pe_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBlimit_pe_pos.Location = New System.Drawing.Point(288, 119)
        Me.TBlimit_pe_pos.MaxLength = 10
        Me.TBlimit_pe_pos.Name = "TBlimit_pe_pos"
        Me.TBlimit_pe_pos.Size = New System.Drawing.Size(56, 22)
        Me.TBlimit_pe_pos.TabIndex = 320
        Me.TBlimit_pe_pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBlimit_pe_pos
        '
        Me.LBlimit_pe_pos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBlimit_pe_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBlimit_pe_pos.Location = New System.Drawing.Point(6, 117)
        Me.LBlimit_pe_pos.Name = "LBlimit_pe_pos"
        Me.LBlimit_pe_pos.Size = New System.Drawing.Size(276, 24)
        Me.LBlimit_pe_pos.TabIndex = 2007
        Me.LBlimit_pe_pos.Text = "LBlimit_pe_pos"
        Me.LBlimit_pe_pos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBlimit_pe_neg
        '
        Me.TBlimit_pe_neg.BackColor = System.Drawing.SystemColors.Window
        Me.TBlimit_pe_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBlimit_pe_neg.Location = New System.Drawing.Point(288, 147)
        Me.TBlimit_pe_neg.MaxLength = 10
        Me.TBlimit_pe_neg.Name = "TBlimit_pe_neg"
        Me.TBlimit_pe_neg.Size = New System.Drawing.Size(56, 22)
        Me.TBlimit_pe_neg.TabIndex = 325
        Me.TBlimit_pe_neg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBlimit_pe_neg
        '
        Me.LBlimit_pe_neg.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBlimit_pe_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBlimit_pe_neg.Location = New System.Drawing.Point(6, 145)
        Me.LBlimit_pe_neg.Name = "LBlimit_pe_neg"
        Me.LBlimit_pe_neg.Size = New System.Drawing.Size(276, 24)
        Me.LBlimit_pe_neg.TabIndex = 2009
        Me.LBlimit_pe_neg.Text = "LBlimit_pe_neg"
        Me.LBlimit_pe_neg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBlimit_pe
        '
        Me.TBlimit_pe.BackColor = System.Drawing.SystemColors.Window
        Me.TBlimit_pe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBlimit_pe.Location = New System.Drawing.Point(288, 35)
        Me.TBlimit_pe.MaxLength = 10
        Me.TBlimit_pe.Name = "TBlimit_pe"
        Me.TBlimit_pe.Size = New System.Drawing.Size(56, 22)
        Me.TBlimit_pe.TabIndex = 305
        Me.TBlimit_pe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GBlimits
        '
        Me.GBlimits.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBlimits.Controls.Add(Me.LBunit_limit_pe)
        Me.GBlimits.Controls.Add(Me.LBunit_limit_V_pos)
        Me.GBlimits.Controls.Add(Me.LBunit_limit_V_neg)
        Me.GBlimits.Controls.Add(Me.LBunit_limit_pe_pos)
        Me.GBlimits.Controls.Add(Me.LBunit_limit_pe_neg)
        Me.GBlimits.Controls.Add(Me.LBlimit_pe)
        Me.GBlimits.Controls.Add(Me.TBlimit_pe)
        Me.GBlimits.Controls.Add(Me.LBlimit_V_pos)
        Me.GBlimits.Controls.Add(Me.TBlimit_V_pos)
        Me.GBlimits.Controls.Add(Me.LBlimit_V_neg)
        Me.GBlimits.Controls.Add(Me.TBlimit_V_neg)
        Me.GBlimits.Controls.Add(Me.LBlimit_pe_pos)
        Me.GBlimits.Controls.Add(Me.TBlimit_pe_pos)
        Me.GBlimits.Controls.Add(Me.LBlimit_pe_neg)
        Me.GBlimits.Controls.Add(Me.TBlimit_pe_neg)
        Me.GBlimits.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBlimits.Location = New System.Drawing.Point(12, 12)
        Me.GBlimits.Name = "GBlimits"
        Me.GBlimits.Size = New System.Drawing.Size(406, 187)
        Me.GBlimits.TabIndex = 300
        Me.GBlimits.TabStop = False
        Me.GBlimits.Text = "GBlimits"
        '
        'LBunit_limit_pe
        '
        Me.LBunit_limit_pe.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_limit_pe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_limit_pe.Location = New System.Drawing.Point(350, 34)
        Me.LBunit_limit_pe.Name = "LBunit_limit_pe"
        Me.LBunit_limit_pe.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_limit_pe.TabIndex = 2055
        Me.LBunit_limit_pe.Text = "un"
        Me.LBunit_limit_pe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_limit_V_pos
        '
        Me.LBunit_limit_V_pos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_limit_V_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_limit_V_pos.Location = New System.Drawing.Point(350, 62)
        Me.LBunit_limit_V_pos.Name = "LBunit_limit_V_pos"
        Me.LBunit_limit_V_pos.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_limit_V_pos.TabIndex = 2054
        Me.LBunit_limit_V_pos.Text = "un"
        Me.LBunit_limit_V_pos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_limit_V_neg
        '
        Me.LBunit_limit_V_neg.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_limit_V_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_limit_V_neg.Location = New System.Drawing.Point(350, 90)
        Me.LBunit_limit_V_neg.Name = "LBunit_limit_V_neg"
        Me.LBunit_limit_V_neg.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_limit_V_neg.TabIndex = 2053
        Me.LBunit_limit_V_neg.Text = "un"
        Me.LBunit_limit_V_neg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_limit_pe_pos
        '
        Me.LBunit_limit_pe_pos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_limit_pe_pos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_limit_pe_pos.Location = New System.Drawing.Point(350, 118)
        Me.LBunit_limit_pe_pos.Name = "LBunit_limit_pe_pos"
        Me.LBunit_limit_pe_pos.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_limit_pe_pos.TabIndex = 2052
        Me.LBunit_limit_pe_pos.Text = "un"
        Me.LBunit_limit_pe_pos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_limit_pe_neg
        '
        Me.LBunit_limit_pe_neg.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_limit_pe_neg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_limit_pe_neg.Location = New System.Drawing.Point(350, 146)
        Me.LBunit_limit_pe_neg.Name = "LBunit_limit_pe_neg"
        Me.LBunit_limit_pe_neg.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_limit_pe_neg.TabIndex = 2045
        Me.LBunit_limit_pe_neg.Text = "un"
        Me.LBunit_limit_pe_neg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTSave
        '
        Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSave.Location = New System.Drawing.Point(12, 205)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(150, 33)
        Me.BTSave.TabIndex = 1000
        Me.BTSave.Text = "BTSave"
        Me.BTSave.UseVisualStyleBackColor = False
        '
        'BTexit
        '
        Me.BTexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexit.Location = New System.Drawing.Point(268, 205)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 1100
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'FRMlimits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(430, 250)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTexit)
        Me.Controls.Add(Me.BTSave)
        Me.Controls.Add(Me.GBlimits)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMlimits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FRMlimits"
        Me.GBlimits.ResumeLayout(False)
        Me.GBlimits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LBlimit_pe As System.Windows.Forms.Label
    Public WithEvents TBlimit_V_pos As System.Windows.Forms.TextBox
    Public WithEvents LBlimit_V_pos As System.Windows.Forms.Label
    Public WithEvents TBlimit_V_neg As System.Windows.Forms.TextBox
    Public WithEvents LBlimit_V_neg As System.Windows.Forms.Label
    Public WithEvents TBlimit_pe_pos As System.Windows.Forms.TextBox
    Public WithEvents LBlimit_pe_pos As System.Windows.Forms.Label
    Public WithEvents TBlimit_pe_neg As System.Windows.Forms.TextBox
    Public WithEvents LBlimit_pe_neg As System.Windows.Forms.Label
    Public WithEvents TBlimit_pe As System.Windows.Forms.TextBox
    Public WithEvents GBlimits As System.Windows.Forms.GroupBox
    Public WithEvents BTSave As System.Windows.Forms.Button
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents LBunit_limit_pe As System.Windows.Forms.Label
    Public WithEvents LBunit_limit_V_pos As System.Windows.Forms.Label
    Public WithEvents LBunit_limit_V_neg As System.Windows.Forms.Label
    Public WithEvents LBunit_limit_pe_pos As System.Windows.Forms.Label
    Public WithEvents LBunit_limit_pe_neg As System.Windows.Forms.Label
End Class
