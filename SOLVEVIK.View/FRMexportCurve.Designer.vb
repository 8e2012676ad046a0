<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMexportCurve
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMexportCurve))
        Me.TBrotation = New System.Windows.Forms.TextBox()
        Me.LBrotation = New System.Windows.Forms.Label()
        Me.GBSelection = New System.Windows.Forms.GroupBox()
        Me.CBfanType = New System.Windows.Forms.ComboBox()
        Me.LBfanType = New System.Windows.Forms.Label()
        Me.TBNANG = New System.Windows.Forms.TextBox()
        Me.LBNANG = New System.Windows.Forms.Label()
        Me.CBarrangement = New System.Windows.Forms.ComboBox()
        Me.LBarrangement = New System.Windows.Forms.Label()
        Me.CBserieLine = New System.Windows.Forms.ComboBox()
        Me.CBsize = New System.Windows.Forms.ComboBox()
        Me.LBsize = New System.Windows.Forms.Label()
        Me.LBserie = New System.Windows.Forms.Label()
        Me.BTexportEXCEL = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.GBgeneral = New System.Windows.Forms.GroupBox()
        Me.CBinverter = New System.Windows.Forms.CheckBox()
        Me.TBpoint = New System.Windows.Forms.TextBox()
        Me.LBpoint = New System.Windows.Forms.Label()
        Me.GBpoles = New System.Windows.Forms.GroupBox()
        Me.RBp8 = New System.Windows.Forms.RadioButton()
        Me.RBp2 = New System.Windows.Forms.RadioButton()
        Me.RBp4 = New System.Windows.Forms.RadioButton()
        Me.RBp6 = New System.Windows.Forms.RadioButton()
        Me.GBHz = New System.Windows.Forms.GroupBox()
        Me.RB60 = New System.Windows.Forms.RadioButton()
        Me.RB50 = New System.Windows.Forms.RadioButton()
        Me.CBpower = New System.Windows.Forms.ComboBox()
        Me.LBpower = New System.Windows.Forms.Label()
        Me.GBSelection.SuspendLayout()
        Me.GBgeneral.SuspendLayout()
        Me.GBpoles.SuspendLayout()
        Me.GBHz.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBrotation
        '
        Me.TBrotation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBrotation.Location = New System.Drawing.Point(223, 229)
        Me.TBrotation.MaxLength = 4
        Me.TBrotation.Name = "TBrotation"
        Me.TBrotation.Size = New System.Drawing.Size(106, 22)
        Me.TBrotation.TabIndex = 100
        Me.TBrotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBrotation
        '
        Me.LBrotation.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBrotation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBrotation.Location = New System.Drawing.Point(12, 228)
        Me.LBrotation.Name = "LBrotation"
        Me.LBrotation.Size = New System.Drawing.Size(208, 24)
        Me.LBrotation.TabIndex = 115
        Me.LBrotation.Text = "LBrotation"
        Me.LBrotation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBSelection
        '
        Me.GBSelection.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBSelection.Controls.Add(Me.CBfanType)
        Me.GBSelection.Controls.Add(Me.LBfanType)
        Me.GBSelection.Controls.Add(Me.TBNANG)
        Me.GBSelection.Controls.Add(Me.LBNANG)
        Me.GBSelection.Controls.Add(Me.CBarrangement)
        Me.GBSelection.Controls.Add(Me.LBarrangement)
        Me.GBSelection.Controls.Add(Me.CBserieLine)
        Me.GBSelection.Controls.Add(Me.CBsize)
        Me.GBSelection.Controls.Add(Me.LBsize)
        Me.GBSelection.Controls.Add(Me.TBrotation)
        Me.GBSelection.Controls.Add(Me.LBrotation)
        Me.GBSelection.Controls.Add(Me.LBserie)
        Me.GBSelection.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSelection.Location = New System.Drawing.Point(12, 12)
        Me.GBSelection.Name = "GBSelection"
        Me.GBSelection.Size = New System.Drawing.Size(335, 285)
        Me.GBSelection.TabIndex = 10
        Me.GBSelection.TabStop = False
        Me.GBSelection.Text = "GBSelection"
        '
        'CBfanType
        '
        Me.CBfanType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBfanType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBfanType.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBfanType.FormattingEnabled = True
        Me.CBfanType.Location = New System.Drawing.Point(6, 53)
        Me.CBfanType.Name = "CBfanType"
        Me.CBfanType.Size = New System.Drawing.Size(323, 24)
        Me.CBfanType.TabIndex = 331
        '
        'LBfanType
        '
        Me.LBfanType.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBfanType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBfanType.Location = New System.Drawing.Point(6, 25)
        Me.LBfanType.Name = "LBfanType"
        Me.LBfanType.Size = New System.Drawing.Size(323, 24)
        Me.LBfanType.TabIndex = 332
        Me.LBfanType.Text = "LBfanType"
        Me.LBfanType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBNANG
        '
        Me.TBNANG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBNANG.Location = New System.Drawing.Point(223, 257)
        Me.TBNANG.MaxLength = 4
        Me.TBNANG.Name = "TBNANG"
        Me.TBNANG.Size = New System.Drawing.Size(106, 22)
        Me.TBNANG.TabIndex = 110
        Me.TBNANG.Text = "0"
        Me.TBNANG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBNANG
        '
        Me.LBNANG.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBNANG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBNANG.Location = New System.Drawing.Point(12, 256)
        Me.LBNANG.Name = "LBNANG"
        Me.LBNANG.Size = New System.Drawing.Size(208, 24)
        Me.LBNANG.TabIndex = 330
        Me.LBNANG.Text = "LBNANG"
        Me.LBNANG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBarrangement
        '
        Me.CBarrangement.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBarrangement.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBarrangement.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBarrangement.FormattingEnabled = True
        Me.CBarrangement.Location = New System.Drawing.Point(223, 143)
        Me.CBarrangement.Name = "CBarrangement"
        Me.CBarrangement.Size = New System.Drawing.Size(106, 24)
        Me.CBarrangement.TabIndex = 80
        '
        'LBarrangement
        '
        Me.LBarrangement.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBarrangement.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBarrangement.Location = New System.Drawing.Point(12, 143)
        Me.LBarrangement.Name = "LBarrangement"
        Me.LBarrangement.Size = New System.Drawing.Size(205, 24)
        Me.LBarrangement.TabIndex = 328
        Me.LBarrangement.Text = "LBarrangement"
        Me.LBarrangement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBserieLine
        '
        Me.CBserieLine.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBserieLine.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBserieLine.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBserieLine.FormattingEnabled = True
        Me.CBserieLine.Location = New System.Drawing.Point(223, 113)
        Me.CBserieLine.Name = "CBserieLine"
        Me.CBserieLine.Size = New System.Drawing.Size(106, 24)
        Me.CBserieLine.TabIndex = 70
        '
        'CBsize
        '
        Me.CBsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBsize.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBsize.FormattingEnabled = True
        Me.CBsize.Location = New System.Drawing.Point(223, 199)
        Me.CBsize.Name = "CBsize"
        Me.CBsize.Size = New System.Drawing.Size(106, 24)
        Me.CBsize.TabIndex = 90
        '
        'LBsize
        '
        Me.LBsize.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBsize.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBsize.Location = New System.Drawing.Point(12, 199)
        Me.LBsize.Name = "LBsize"
        Me.LBsize.Size = New System.Drawing.Size(205, 24)
        Me.LBsize.TabIndex = 123
        Me.LBsize.Text = "LBsize"
        Me.LBsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBserie
        '
        Me.LBserie.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBserie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBserie.Location = New System.Drawing.Point(12, 113)
        Me.LBserie.Name = "LBserie"
        Me.LBserie.Size = New System.Drawing.Size(205, 24)
        Me.LBserie.TabIndex = 123
        Me.LBserie.Text = "LBserie"
        Me.LBserie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTexportEXCEL
        '
        Me.BTexportEXCEL.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTexportEXCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexportEXCEL.Location = New System.Drawing.Point(12, 303)
        Me.BTexportEXCEL.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTexportEXCEL.Name = "BTexportEXCEL"
        Me.BTexportEXCEL.Size = New System.Drawing.Size(163, 33)
        Me.BTexportEXCEL.TabIndex = 40
        Me.BTexportEXCEL.Text = "BTexportEXCEL"
        Me.BTexportEXCEL.UseVisualStyleBackColor = False
        '
        'BTexit
        '
        Me.BTexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexit.Location = New System.Drawing.Point(543, 303)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 100
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'GBgeneral
        '
        Me.GBgeneral.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBgeneral.Controls.Add(Me.CBinverter)
        Me.GBgeneral.Controls.Add(Me.TBpoint)
        Me.GBgeneral.Controls.Add(Me.LBpoint)
        Me.GBgeneral.Controls.Add(Me.GBpoles)
        Me.GBgeneral.Controls.Add(Me.GBHz)
        Me.GBgeneral.Controls.Add(Me.CBpower)
        Me.GBgeneral.Controls.Add(Me.LBpower)
        Me.GBgeneral.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBgeneral.Location = New System.Drawing.Point(353, 12)
        Me.GBgeneral.Name = "GBgeneral"
        Me.GBgeneral.Size = New System.Drawing.Size(340, 285)
        Me.GBgeneral.TabIndex = 101
        Me.GBgeneral.TabStop = False
        Me.GBgeneral.Text = "GBgeneral"
        '
        'CBinverter
        '
        Me.CBinverter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBinverter.Checked = True
        Me.CBinverter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBinverter.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBinverter.Location = New System.Drawing.Point(193, 173)
        Me.CBinverter.Name = "CBinverter"
        Me.CBinverter.Size = New System.Drawing.Size(140, 53)
        Me.CBinverter.TabIndex = 333
        Me.CBinverter.Text = "CBinverter"
        Me.CBinverter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBinverter.UseVisualStyleBackColor = True
        Me.CBinverter.Visible = False
        '
        'TBpoint
        '
        Me.TBpoint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBpoint.Location = New System.Drawing.Point(227, 257)
        Me.TBpoint.MaxLength = 4
        Me.TBpoint.Name = "TBpoint"
        Me.TBpoint.Size = New System.Drawing.Size(106, 22)
        Me.TBpoint.TabIndex = 40
        Me.TBpoint.Text = "0"
        Me.TBpoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBpoint
        '
        Me.LBpoint.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBpoint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBpoint.Location = New System.Drawing.Point(6, 256)
        Me.LBpoint.Name = "LBpoint"
        Me.LBpoint.Size = New System.Drawing.Size(215, 24)
        Me.LBpoint.TabIndex = 332
        Me.LBpoint.Text = "LBpoint"
        Me.LBpoint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBpoles
        '
        Me.GBpoles.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBpoles.Controls.Add(Me.RBp8)
        Me.GBpoles.Controls.Add(Me.RBp2)
        Me.GBpoles.Controls.Add(Me.RBp4)
        Me.GBpoles.Controls.Add(Me.RBp6)
        Me.GBpoles.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBpoles.Location = New System.Drawing.Point(6, 114)
        Me.GBpoles.Name = "GBpoles"
        Me.GBpoles.Size = New System.Drawing.Size(327, 53)
        Me.GBpoles.TabIndex = 30
        Me.GBpoles.TabStop = False
        Me.GBpoles.Text = "GBpoles"
        '
        'RBp8
        '
        Me.RBp8.AutoSize = True
        Me.RBp8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBp8.Location = New System.Drawing.Point(252, 29)
        Me.RBp8.Name = "RBp8"
        Me.RBp8.Size = New System.Drawing.Size(58, 20)
        Me.RBp8.TabIndex = 40
        Me.RBp8.Tag = "8"
        Me.RBp8.Text = "RBp8"
        Me.RBp8.UseVisualStyleBackColor = True
        '
        'RBp2
        '
        Me.RBp2.AutoSize = True
        Me.RBp2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBp2.Location = New System.Drawing.Point(9, 29)
        Me.RBp2.Name = "RBp2"
        Me.RBp2.Size = New System.Drawing.Size(58, 20)
        Me.RBp2.TabIndex = 10
        Me.RBp2.Tag = "2"
        Me.RBp2.Text = "RBp2"
        Me.RBp2.UseVisualStyleBackColor = True
        '
        'RBp4
        '
        Me.RBp4.AutoSize = True
        Me.RBp4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBp4.Location = New System.Drawing.Point(90, 29)
        Me.RBp4.Name = "RBp4"
        Me.RBp4.Size = New System.Drawing.Size(58, 20)
        Me.RBp4.TabIndex = 20
        Me.RBp4.Tag = "4"
        Me.RBp4.Text = "RBp4"
        Me.RBp4.UseVisualStyleBackColor = True
        '
        'RBp6
        '
        Me.RBp6.AutoSize = True
        Me.RBp6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBp6.Location = New System.Drawing.Point(171, 29)
        Me.RBp6.Name = "RBp6"
        Me.RBp6.Size = New System.Drawing.Size(58, 20)
        Me.RBp6.TabIndex = 30
        Me.RBp6.Tag = "6"
        Me.RBp6.Text = "RBp6"
        Me.RBp6.UseVisualStyleBackColor = True
        '
        'GBHz
        '
        Me.GBHz.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBHz.Controls.Add(Me.RB60)
        Me.GBHz.Controls.Add(Me.RB50)
        Me.GBHz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBHz.Location = New System.Drawing.Point(6, 55)
        Me.GBHz.Name = "GBHz"
        Me.GBHz.Size = New System.Drawing.Size(327, 53)
        Me.GBHz.TabIndex = 20
        Me.GBHz.TabStop = False
        Me.GBHz.Text = "GBHz"
        '
        'RB60
        '
        Me.RB60.AutoSize = True
        Me.RB60.Checked = True
        Me.RB60.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RB60.Location = New System.Drawing.Point(94, 29)
        Me.RB60.Name = "RB60"
        Me.RB60.Size = New System.Drawing.Size(58, 20)
        Me.RB60.TabIndex = 20
        Me.RB60.TabStop = True
        Me.RB60.Tag = "60"
        Me.RB60.Text = "RB60"
        Me.RB60.UseVisualStyleBackColor = True
        '
        'RB50
        '
        Me.RB50.AutoSize = True
        Me.RB50.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RB50.Location = New System.Drawing.Point(6, 29)
        Me.RB50.Name = "RB50"
        Me.RB50.Size = New System.Drawing.Size(58, 20)
        Me.RB50.TabIndex = 10
        Me.RB50.Tag = "50"
        Me.RB50.Text = "RB50"
        Me.RB50.UseVisualStyleBackColor = True
        '
        'CBpower
        '
        Me.CBpower.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBpower.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBpower.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBpower.FormattingEnabled = True
        Me.CBpower.Location = New System.Drawing.Point(178, 25)
        Me.CBpower.Name = "CBpower"
        Me.CBpower.Size = New System.Drawing.Size(155, 24)
        Me.CBpower.TabIndex = 10
        '
        'LBpower
        '
        Me.LBpower.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBpower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBpower.Location = New System.Drawing.Point(6, 25)
        Me.LBpower.Name = "LBpower"
        Me.LBpower.Size = New System.Drawing.Size(166, 24)
        Me.LBpower.TabIndex = 123
        Me.LBpower.Text = "LBpower"
        Me.LBpower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FRMexportCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(704, 346)
        Me.Controls.Add(Me.GBgeneral)
        Me.Controls.Add(Me.BTexit)
        Me.Controls.Add(Me.BTexportEXCEL)
        Me.Controls.Add(Me.GBSelection)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMexportCurve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FRMselection"
        Me.GBSelection.ResumeLayout(False)
        Me.GBSelection.PerformLayout()
        Me.GBgeneral.ResumeLayout(False)
        Me.GBgeneral.PerformLayout()
        Me.GBpoles.ResumeLayout(False)
        Me.GBpoles.PerformLayout()
        Me.GBHz.ResumeLayout(False)
        Me.GBHz.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TBrotation As System.Windows.Forms.TextBox
    Public WithEvents LBrotation As System.Windows.Forms.Label
    Public WithEvents GBSelection As System.Windows.Forms.GroupBox
    Public WithEvents LBserie As System.Windows.Forms.Label
    Public WithEvents CBserieLine As System.Windows.Forms.ComboBox
    Public WithEvents CBsize As System.Windows.Forms.ComboBox
    Public WithEvents LBsize As System.Windows.Forms.Label
    Public WithEvents CBarrangement As System.Windows.Forms.ComboBox
    Public WithEvents LBarrangement As System.Windows.Forms.Label
    Public WithEvents BTexportEXCEL As System.Windows.Forms.Button
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents GBgeneral As System.Windows.Forms.GroupBox
    Public WithEvents GBpoles As System.Windows.Forms.GroupBox
    Public WithEvents RBp8 As System.Windows.Forms.RadioButton
    Public WithEvents RBp2 As System.Windows.Forms.RadioButton
    Public WithEvents RBp4 As System.Windows.Forms.RadioButton
    Public WithEvents RBp6 As System.Windows.Forms.RadioButton
    Public WithEvents GBHz As System.Windows.Forms.GroupBox
    Public WithEvents RB60 As System.Windows.Forms.RadioButton
    Public WithEvents RB50 As System.Windows.Forms.RadioButton
    Public WithEvents CBpower As System.Windows.Forms.ComboBox
    Public WithEvents LBpower As System.Windows.Forms.Label
    Public WithEvents TBNANG As System.Windows.Forms.TextBox
    Public WithEvents LBNANG As System.Windows.Forms.Label
    Public WithEvents TBpoint As System.Windows.Forms.TextBox
    Public WithEvents LBpoint As System.Windows.Forms.Label
    Public WithEvents CBinverter As System.Windows.Forms.CheckBox
    Public WithEvents CBfanType As System.Windows.Forms.ComboBox
    Public WithEvents LBfanType As System.Windows.Forms.Label
End Class
