<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMmodification
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMmodification))
        Me.GBSelection = New System.Windows.Forms.GroupBox()
        Me.TB_RC = New System.Windows.Forms.TextBox()
        Me.LBRC = New System.Windows.Forms.Label()
        Me.TB_angle = New System.Windows.Forms.TextBox()
        Me.LBangle = New System.Windows.Forms.Label()
        Me.CBsize = New System.Windows.Forms.ComboBox()
        Me.LBsize = New System.Windows.Forms.Label()
        Me.CBserieLine = New System.Windows.Forms.ComboBox()
        Me.LBserie = New System.Windows.Forms.Label()
        Me.GBclass = New System.Windows.Forms.GroupBox()
        Me.RBclSR = New System.Windows.Forms.RadioButton()
        Me.RBclL = New System.Windows.Forms.RadioButton()
        Me.RBclSP = New System.Windows.Forms.RadioButton()
        Me.RBcl4 = New System.Windows.Forms.RadioButton()
        Me.RBcl3 = New System.Windows.Forms.RadioButton()
        Me.RBcl2 = New System.Windows.Forms.RadioButton()
        Me.RBcl1 = New System.Windows.Forms.RadioButton()
        Me.LBinfo_t = New System.Windows.Forms.Label()
        Me.TBinfo_pb = New System.Windows.Forms.TextBox()
        Me.LBinfo_pb = New System.Windows.Forms.Label()
        Me.TBinfo_Ro = New System.Windows.Forms.TextBox()
        Me.LBinfo_Ro = New System.Windows.Forms.Label()
        Me.TBinfo_q = New System.Windows.Forms.TextBox()
        Me.LBinfo_q = New System.Windows.Forms.Label()
        Me.TBinfo_VD = New System.Windows.Forms.TextBox()
        Me.LBinfo_VD = New System.Windows.Forms.Label()
        Me.TBinfo_HSST = New System.Windows.Forms.TextBox()
        Me.LBinfo_HSST = New System.Windows.Forms.Label()
        Me.TBinfo_HTST = New System.Windows.Forms.TextBox()
        Me.LBinfo_HTST = New System.Windows.Forms.Label()
        Me.TBinfo_HT = New System.Windows.Forms.TextBox()
        Me.LBinfo_HT = New System.Windows.Forms.Label()
        Me.TBinfo_hs = New System.Windows.Forms.TextBox()
        Me.LBinfo_hs = New System.Windows.Forms.Label()
        Me.TBinfo_R2 = New System.Windows.Forms.TextBox()
        Me.LBinfo_R2 = New System.Windows.Forms.Label()
        Me.TBinfo_REND = New System.Windows.Forms.TextBox()
        Me.LBinfo_REND = New System.Windows.Forms.Label()
        Me.TBinfo_VP = New System.Windows.Forms.TextBox()
        Me.LBinfo_VP = New System.Windows.Forms.Label()
        Me.TBinfo_PABSE = New System.Windows.Forms.TextBox()
        Me.LBinfo_PABSE = New System.Windows.Forms.Label()
        Me.TBinfo_PABST = New System.Windows.Forms.TextBox()
        Me.LBinfo_PABST = New System.Windows.Forms.Label()
        Me.TBinfo_t = New System.Windows.Forms.TextBox()
        Me.GBinformations = New System.Windows.Forms.GroupBox()
        Me.BTclear = New System.Windows.Forms.Button()
        Me.LBunit_VD = New System.Windows.Forms.Label()
        Me.LBunit_PABSE = New System.Windows.Forms.Label()
        Me.LBunit_PABST = New System.Windows.Forms.Label()
        Me.LBunit_R2 = New System.Windows.Forms.Label()
        Me.LBunit_t = New System.Windows.Forms.Label()
        Me.LBunit_pb = New System.Windows.Forms.Label()
        Me.LBunit_Ro = New System.Windows.Forms.Label()
        Me.LBunit_q = New System.Windows.Forms.Label()
        Me.LBunit_REND = New System.Windows.Forms.Label()
        Me.LBunit_HT = New System.Windows.Forms.Label()
        Me.LBunit_HTST = New System.Windows.Forms.Label()
        Me.LBunit_HSST = New System.Windows.Forms.Label()
        Me.LBunit_VP = New System.Windows.Forms.Label()
        Me.LBunit_hs = New System.Windows.Forms.Label()
        Me.BTSave = New System.Windows.Forms.Button()
        Me.BTexit = New System.Windows.Forms.Button()
        Me.GBSelection.SuspendLayout()
        Me.GBclass.SuspendLayout()
        Me.GBinformations.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBSelection
        '
        Me.GBSelection.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBSelection.Controls.Add(Me.TB_RC)
        Me.GBSelection.Controls.Add(Me.LBRC)
        Me.GBSelection.Controls.Add(Me.TB_angle)
        Me.GBSelection.Controls.Add(Me.LBangle)
        Me.GBSelection.Controls.Add(Me.CBsize)
        Me.GBSelection.Controls.Add(Me.LBsize)
        Me.GBSelection.Controls.Add(Me.CBserieLine)
        Me.GBSelection.Controls.Add(Me.LBserie)
        Me.GBSelection.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSelection.Location = New System.Drawing.Point(12, 12)
        Me.GBSelection.Name = "GBSelection"
        Me.GBSelection.Size = New System.Drawing.Size(644, 86)
        Me.GBSelection.TabIndex = 100
        Me.GBSelection.TabStop = False
        Me.GBSelection.Text = "GBSelection"
        '
        'TB_RC
        '
        Me.TB_RC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_RC.Location = New System.Drawing.Point(570, 56)
        Me.TB_RC.MaxLength = 2
        Me.TB_RC.Name = "TB_RC"
        Me.TB_RC.Size = New System.Drawing.Size(68, 22)
        Me.TB_RC.TabIndex = 125
        Me.TB_RC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBRC
        '
        Me.LBRC.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBRC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBRC.Location = New System.Drawing.Point(356, 55)
        Me.LBRC.Name = "LBRC"
        Me.LBRC.Size = New System.Drawing.Size(208, 24)
        Me.LBRC.TabIndex = 326
        Me.LBRC.Text = "LBRC"
        Me.LBRC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_angle
        '
        Me.TB_angle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_angle.Location = New System.Drawing.Point(570, 26)
        Me.TB_angle.MaxLength = 2
        Me.TB_angle.Name = "TB_angle"
        Me.TB_angle.Size = New System.Drawing.Size(68, 22)
        Me.TB_angle.TabIndex = 120
        Me.TB_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBangle
        '
        Me.LBangle.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBangle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBangle.Location = New System.Drawing.Point(356, 25)
        Me.LBangle.Name = "LBangle"
        Me.LBangle.Size = New System.Drawing.Size(208, 24)
        Me.LBangle.TabIndex = 324
        Me.LBangle.Text = "LBangle"
        Me.LBangle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBsize
        '
        Me.CBsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBsize.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBsize.FormattingEnabled = True
        Me.CBsize.Location = New System.Drawing.Point(223, 56)
        Me.CBsize.Name = "CBsize"
        Me.CBsize.Size = New System.Drawing.Size(106, 24)
        Me.CBsize.TabIndex = 115
        '
        'LBsize
        '
        Me.LBsize.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBsize.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBsize.Location = New System.Drawing.Point(6, 55)
        Me.LBsize.Name = "LBsize"
        Me.LBsize.Size = New System.Drawing.Size(211, 24)
        Me.LBsize.TabIndex = 321
        Me.LBsize.Text = "LBsize"
        Me.LBsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBserieLine
        '
        Me.CBserieLine.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBserieLine.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBserieLine.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBserieLine.FormattingEnabled = True
        Me.CBserieLine.Location = New System.Drawing.Point(223, 26)
        Me.CBserieLine.Name = "CBserieLine"
        Me.CBserieLine.Size = New System.Drawing.Size(106, 24)
        Me.CBserieLine.TabIndex = 110
        '
        'LBserie
        '
        Me.LBserie.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBserie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBserie.Location = New System.Drawing.Point(6, 25)
        Me.LBserie.Name = "LBserie"
        Me.LBserie.Size = New System.Drawing.Size(211, 24)
        Me.LBserie.TabIndex = 123
        Me.LBserie.Text = "LBserie"
        Me.LBserie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBclass
        '
        Me.GBclass.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBclass.Controls.Add(Me.RBclSR)
        Me.GBclass.Controls.Add(Me.RBclL)
        Me.GBclass.Controls.Add(Me.RBclSP)
        Me.GBclass.Controls.Add(Me.RBcl4)
        Me.GBclass.Controls.Add(Me.RBcl3)
        Me.GBclass.Controls.Add(Me.RBcl2)
        Me.GBclass.Controls.Add(Me.RBcl1)
        Me.GBclass.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBclass.Location = New System.Drawing.Point(12, 104)
        Me.GBclass.Name = "GBclass"
        Me.GBclass.Size = New System.Drawing.Size(644, 52)
        Me.GBclass.TabIndex = 200
        Me.GBclass.TabStop = False
        Me.GBclass.Text = "GBclass"
        '
        'RBclSR
        '
        Me.RBclSR.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBclSR.Location = New System.Drawing.Point(477, 26)
        Me.RBclSR.Name = "RBclSR"
        Me.RBclSR.Size = New System.Drawing.Size(72, 20)
        Me.RBclSR.TabIndex = 235
        Me.RBclSR.Tag = "SR"
        Me.RBclSR.Text = "RBclSR"
        Me.RBclSR.UseVisualStyleBackColor = True
        '
        'RBclL
        '
        Me.RBclL.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBclL.Location = New System.Drawing.Point(399, 26)
        Me.RBclL.Name = "RBclL"
        Me.RBclL.Size = New System.Drawing.Size(72, 20)
        Me.RBclL.TabIndex = 230
        Me.RBclL.Tag = "L"
        Me.RBclL.Text = "RBclL"
        Me.RBclL.UseVisualStyleBackColor = True
        '
        'RBclSP
        '
        Me.RBclSP.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBclSP.Location = New System.Drawing.Point(321, 26)
        Me.RBclSP.Name = "RBclSP"
        Me.RBclSP.Size = New System.Drawing.Size(72, 20)
        Me.RBclSP.TabIndex = 225
        Me.RBclSP.Tag = "SP"
        Me.RBclSP.Text = "RBclSP"
        Me.RBclSP.UseVisualStyleBackColor = True
        '
        'RBcl4
        '
        Me.RBcl4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBcl4.Location = New System.Drawing.Point(243, 26)
        Me.RBcl4.Name = "RBcl4"
        Me.RBcl4.Size = New System.Drawing.Size(72, 20)
        Me.RBcl4.TabIndex = 220
        Me.RBcl4.Tag = "IV"
        Me.RBcl4.Text = "RBcl4"
        Me.RBcl4.UseVisualStyleBackColor = True
        '
        'RBcl3
        '
        Me.RBcl3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBcl3.Location = New System.Drawing.Point(165, 26)
        Me.RBcl3.Name = "RBcl3"
        Me.RBcl3.Size = New System.Drawing.Size(72, 20)
        Me.RBcl3.TabIndex = 215
        Me.RBcl3.Tag = "III"
        Me.RBcl3.Text = "RBcl3"
        Me.RBcl3.UseVisualStyleBackColor = True
        '
        'RBcl2
        '
        Me.RBcl2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBcl2.Location = New System.Drawing.Point(87, 26)
        Me.RBcl2.Name = "RBcl2"
        Me.RBcl2.Size = New System.Drawing.Size(72, 20)
        Me.RBcl2.TabIndex = 210
        Me.RBcl2.Tag = "II"
        Me.RBcl2.Text = "RBcl2"
        Me.RBcl2.UseVisualStyleBackColor = True
        '
        'RBcl1
        '
        Me.RBcl1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBcl1.Location = New System.Drawing.Point(9, 26)
        Me.RBcl1.Name = "RBcl1"
        Me.RBcl1.Size = New System.Drawing.Size(72, 20)
        Me.RBcl1.TabIndex = 205
        Me.RBcl1.Tag = "I"
        Me.RBcl1.Text = "RBcl1"
        Me.RBcl1.UseVisualStyleBackColor = True
        '
        'LBinfo_t
        '
        Me.LBinfo_t.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_t.Location = New System.Drawing.Point(6, 25)
        Me.LBinfo_t.Name = "LBinfo_t"
        Me.LBinfo_t.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_t.TabIndex = 2001
        Me.LBinfo_t.Text = "LBinfo_t"
        Me.LBinfo_t.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_pb
        '
        Me.TBinfo_pb.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_pb.Location = New System.Drawing.Point(207, 54)
        Me.TBinfo_pb.MaxLength = 10
        Me.TBinfo_pb.Name = "TBinfo_pb"
        Me.TBinfo_pb.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_pb.TabIndex = 310
        Me.TBinfo_pb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_pb
        '
        Me.LBinfo_pb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_pb.Location = New System.Drawing.Point(6, 53)
        Me.LBinfo_pb.Name = "LBinfo_pb"
        Me.LBinfo_pb.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_pb.TabIndex = 2003
        Me.LBinfo_pb.Text = "LBinfo_pb"
        Me.LBinfo_pb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_Ro
        '
        Me.TBinfo_Ro.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_Ro.Location = New System.Drawing.Point(207, 82)
        Me.TBinfo_Ro.MaxLength = 10
        Me.TBinfo_Ro.Name = "TBinfo_Ro"
        Me.TBinfo_Ro.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_Ro.TabIndex = 315
        Me.TBinfo_Ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_Ro
        '
        Me.LBinfo_Ro.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_Ro.Location = New System.Drawing.Point(6, 81)
        Me.LBinfo_Ro.Name = "LBinfo_Ro"
        Me.LBinfo_Ro.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_Ro.TabIndex = 2005
        Me.LBinfo_Ro.Text = "LBinfo_Ro"
        Me.LBinfo_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_q
        '
        Me.TBinfo_q.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_q.Location = New System.Drawing.Point(207, 110)
        Me.TBinfo_q.MaxLength = 10
        Me.TBinfo_q.Name = "TBinfo_q"
        Me.TBinfo_q.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_q.TabIndex = 320
        Me.TBinfo_q.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_q
        '
        Me.LBinfo_q.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_q.Location = New System.Drawing.Point(6, 109)
        Me.LBinfo_q.Name = "LBinfo_q"
        Me.LBinfo_q.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_q.TabIndex = 2007
        Me.LBinfo_q.Text = "LBinfo_q"
        Me.LBinfo_q.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VD
        '
        Me.TBinfo_VD.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VD.Location = New System.Drawing.Point(527, 26)
        Me.TBinfo_VD.MaxLength = 10
        Me.TBinfo_VD.Name = "TBinfo_VD"
        Me.TBinfo_VD.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VD.TabIndex = 345
        Me.TBinfo_VD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VD
        '
        Me.LBinfo_VD.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VD.Location = New System.Drawing.Point(326, 25)
        Me.LBinfo_VD.Name = "LBinfo_VD"
        Me.LBinfo_VD.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_VD.TabIndex = 2017
        Me.LBinfo_VD.Text = "LBinfo_VD"
        Me.LBinfo_VD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HSST
        '
        Me.TBinfo_HSST.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HSST.Location = New System.Drawing.Point(207, 222)
        Me.TBinfo_HSST.MaxLength = 10
        Me.TBinfo_HSST.Name = "TBinfo_HSST"
        Me.TBinfo_HSST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HSST.TabIndex = 340
        Me.TBinfo_HSST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HSST
        '
        Me.LBinfo_HSST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HSST.Location = New System.Drawing.Point(6, 221)
        Me.LBinfo_HSST.Name = "LBinfo_HSST"
        Me.LBinfo_HSST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HSST.TabIndex = 2015
        Me.LBinfo_HSST.Text = "LBinfo_HSST"
        Me.LBinfo_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HTST
        '
        Me.TBinfo_HTST.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HTST.Location = New System.Drawing.Point(207, 194)
        Me.TBinfo_HTST.MaxLength = 10
        Me.TBinfo_HTST.Name = "TBinfo_HTST"
        Me.TBinfo_HTST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HTST.TabIndex = 335
        Me.TBinfo_HTST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HTST
        '
        Me.LBinfo_HTST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HTST.Location = New System.Drawing.Point(6, 193)
        Me.LBinfo_HTST.Name = "LBinfo_HTST"
        Me.LBinfo_HTST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HTST.TabIndex = 2013
        Me.LBinfo_HTST.Text = "LBinfo_HTST"
        Me.LBinfo_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HT
        '
        Me.TBinfo_HT.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HT.Location = New System.Drawing.Point(207, 166)
        Me.TBinfo_HT.MaxLength = 10
        Me.TBinfo_HT.Name = "TBinfo_HT"
        Me.TBinfo_HT.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HT.TabIndex = 330
        Me.TBinfo_HT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HT
        '
        Me.LBinfo_HT.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HT.Location = New System.Drawing.Point(6, 165)
        Me.LBinfo_HT.Name = "LBinfo_HT"
        Me.LBinfo_HT.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HT.TabIndex = 2011
        Me.LBinfo_HT.Text = "LBinfo_HT"
        Me.LBinfo_HT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_hs
        '
        Me.TBinfo_hs.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_hs.Location = New System.Drawing.Point(207, 138)
        Me.TBinfo_hs.MaxLength = 10
        Me.TBinfo_hs.Name = "TBinfo_hs"
        Me.TBinfo_hs.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_hs.TabIndex = 325
        Me.TBinfo_hs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_hs
        '
        Me.LBinfo_hs.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_hs.Location = New System.Drawing.Point(6, 137)
        Me.LBinfo_hs.Name = "LBinfo_hs"
        Me.LBinfo_hs.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_hs.TabIndex = 2009
        Me.LBinfo_hs.Text = "LBinfo_hs"
        Me.LBinfo_hs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_R2
        '
        Me.TBinfo_R2.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_R2.Location = New System.Drawing.Point(527, 82)
        Me.TBinfo_R2.MaxLength = 10
        Me.TBinfo_R2.Name = "TBinfo_R2"
        Me.TBinfo_R2.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_R2.TabIndex = 355
        Me.TBinfo_R2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_R2
        '
        Me.LBinfo_R2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_R2.Location = New System.Drawing.Point(326, 81)
        Me.LBinfo_R2.Name = "LBinfo_R2"
        Me.LBinfo_R2.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_R2.TabIndex = 2021
        Me.LBinfo_R2.Text = "LBinfo_R2"
        Me.LBinfo_R2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_REND
        '
        Me.TBinfo_REND.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_REND.Location = New System.Drawing.Point(527, 54)
        Me.TBinfo_REND.MaxLength = 10
        Me.TBinfo_REND.Name = "TBinfo_REND"
        Me.TBinfo_REND.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_REND.TabIndex = 350
        Me.TBinfo_REND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_REND
        '
        Me.LBinfo_REND.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_REND.Location = New System.Drawing.Point(326, 53)
        Me.LBinfo_REND.Name = "LBinfo_REND"
        Me.LBinfo_REND.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_REND.TabIndex = 2019
        Me.LBinfo_REND.Text = "LBinfo_REND"
        Me.LBinfo_REND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VP
        '
        Me.TBinfo_VP.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VP.Location = New System.Drawing.Point(527, 166)
        Me.TBinfo_VP.MaxLength = 10
        Me.TBinfo_VP.Name = "TBinfo_VP"
        Me.TBinfo_VP.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VP.TabIndex = 370
        Me.TBinfo_VP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VP
        '
        Me.LBinfo_VP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VP.Location = New System.Drawing.Point(326, 165)
        Me.LBinfo_VP.Name = "LBinfo_VP"
        Me.LBinfo_VP.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_VP.TabIndex = 2027
        Me.LBinfo_VP.Text = "LBinfo_VP"
        Me.LBinfo_VP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABSE
        '
        Me.TBinfo_PABSE.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABSE.Location = New System.Drawing.Point(527, 138)
        Me.TBinfo_PABSE.MaxLength = 10
        Me.TBinfo_PABSE.Name = "TBinfo_PABSE"
        Me.TBinfo_PABSE.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABSE.TabIndex = 365
        Me.TBinfo_PABSE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABSE
        '
        Me.LBinfo_PABSE.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABSE.Location = New System.Drawing.Point(326, 137)
        Me.LBinfo_PABSE.Name = "LBinfo_PABSE"
        Me.LBinfo_PABSE.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_PABSE.TabIndex = 2025
        Me.LBinfo_PABSE.Text = "LBinfo_PABSE"
        Me.LBinfo_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABST
        '
        Me.TBinfo_PABST.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABST.Location = New System.Drawing.Point(527, 110)
        Me.TBinfo_PABST.MaxLength = 10
        Me.TBinfo_PABST.Name = "TBinfo_PABST"
        Me.TBinfo_PABST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABST.TabIndex = 360
        Me.TBinfo_PABST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABST
        '
        Me.LBinfo_PABST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABST.Location = New System.Drawing.Point(326, 109)
        Me.LBinfo_PABST.Name = "LBinfo_PABST"
        Me.LBinfo_PABST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_PABST.TabIndex = 2023
        Me.LBinfo_PABST.Text = "LBinfo_PABST"
        Me.LBinfo_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_t
        '
        Me.TBinfo_t.BackColor = System.Drawing.SystemColors.Window
        Me.TBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_t.Location = New System.Drawing.Point(207, 26)
        Me.TBinfo_t.MaxLength = 10
        Me.TBinfo_t.Name = "TBinfo_t"
        Me.TBinfo_t.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_t.TabIndex = 305
        Me.TBinfo_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GBinformations
        '
        Me.GBinformations.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBinformations.Controls.Add(Me.BTclear)
        Me.GBinformations.Controls.Add(Me.LBunit_VD)
        Me.GBinformations.Controls.Add(Me.LBunit_PABSE)
        Me.GBinformations.Controls.Add(Me.LBunit_PABST)
        Me.GBinformations.Controls.Add(Me.LBunit_R2)
        Me.GBinformations.Controls.Add(Me.LBunit_t)
        Me.GBinformations.Controls.Add(Me.LBunit_pb)
        Me.GBinformations.Controls.Add(Me.LBunit_Ro)
        Me.GBinformations.Controls.Add(Me.LBunit_q)
        Me.GBinformations.Controls.Add(Me.LBunit_REND)
        Me.GBinformations.Controls.Add(Me.LBunit_HT)
        Me.GBinformations.Controls.Add(Me.LBunit_HTST)
        Me.GBinformations.Controls.Add(Me.LBunit_HSST)
        Me.GBinformations.Controls.Add(Me.LBunit_VP)
        Me.GBinformations.Controls.Add(Me.LBunit_hs)
        Me.GBinformations.Controls.Add(Me.LBinfo_t)
        Me.GBinformations.Controls.Add(Me.TBinfo_t)
        Me.GBinformations.Controls.Add(Me.TBinfo_VP)
        Me.GBinformations.Controls.Add(Me.LBinfo_pb)
        Me.GBinformations.Controls.Add(Me.LBinfo_VP)
        Me.GBinformations.Controls.Add(Me.TBinfo_pb)
        Me.GBinformations.Controls.Add(Me.TBinfo_PABSE)
        Me.GBinformations.Controls.Add(Me.LBinfo_Ro)
        Me.GBinformations.Controls.Add(Me.LBinfo_PABSE)
        Me.GBinformations.Controls.Add(Me.TBinfo_Ro)
        Me.GBinformations.Controls.Add(Me.TBinfo_PABST)
        Me.GBinformations.Controls.Add(Me.LBinfo_q)
        Me.GBinformations.Controls.Add(Me.LBinfo_PABST)
        Me.GBinformations.Controls.Add(Me.TBinfo_q)
        Me.GBinformations.Controls.Add(Me.TBinfo_R2)
        Me.GBinformations.Controls.Add(Me.LBinfo_hs)
        Me.GBinformations.Controls.Add(Me.LBinfo_R2)
        Me.GBinformations.Controls.Add(Me.TBinfo_hs)
        Me.GBinformations.Controls.Add(Me.TBinfo_REND)
        Me.GBinformations.Controls.Add(Me.LBinfo_HT)
        Me.GBinformations.Controls.Add(Me.LBinfo_REND)
        Me.GBinformations.Controls.Add(Me.TBinfo_HT)
        Me.GBinformations.Controls.Add(Me.TBinfo_VD)
        Me.GBinformations.Controls.Add(Me.LBinfo_HTST)
        Me.GBinformations.Controls.Add(Me.LBinfo_VD)
        Me.GBinformations.Controls.Add(Me.TBinfo_HTST)
        Me.GBinformations.Controls.Add(Me.TBinfo_HSST)
        Me.GBinformations.Controls.Add(Me.LBinfo_HSST)
        Me.GBinformations.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBinformations.Location = New System.Drawing.Point(12, 162)
        Me.GBinformations.Name = "GBinformations"
        Me.GBinformations.Size = New System.Drawing.Size(644, 250)
        Me.GBinformations.TabIndex = 300
        Me.GBinformations.TabStop = False
        Me.GBinformations.Text = "GBinformations"
        '
        'BTclear
        '
        Me.BTclear.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTclear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTclear.Location = New System.Drawing.Point(488, 211)
        Me.BTclear.Name = "BTclear"
        Me.BTclear.Size = New System.Drawing.Size(150, 33)
        Me.BTclear.TabIndex = 1101
        Me.BTclear.Text = "BTclear"
        Me.BTclear.UseVisualStyleBackColor = False
        '
        'LBunit_VD
        '
        Me.LBunit_VD.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VD.Location = New System.Drawing.Point(588, 25)
        Me.LBunit_VD.Name = "LBunit_VD"
        Me.LBunit_VD.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VD.TabIndex = 2059
        Me.LBunit_VD.Text = "un"
        Me.LBunit_VD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABSE
        '
        Me.LBunit_PABSE.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABSE.Location = New System.Drawing.Point(588, 137)
        Me.LBunit_PABSE.Name = "LBunit_PABSE"
        Me.LBunit_PABSE.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABSE.TabIndex = 2058
        Me.LBunit_PABSE.Text = "un"
        Me.LBunit_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABST
        '
        Me.LBunit_PABST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABST.Location = New System.Drawing.Point(588, 109)
        Me.LBunit_PABST.Name = "LBunit_PABST"
        Me.LBunit_PABST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABST.TabIndex = 2057
        Me.LBunit_PABST.Text = "un"
        Me.LBunit_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_R2
        '
        Me.LBunit_R2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_R2.Location = New System.Drawing.Point(588, 81)
        Me.LBunit_R2.Name = "LBunit_R2"
        Me.LBunit_R2.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_R2.TabIndex = 2056
        Me.LBunit_R2.Text = "un"
        Me.LBunit_R2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_t
        '
        Me.LBunit_t.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_t.Location = New System.Drawing.Point(269, 25)
        Me.LBunit_t.Name = "LBunit_t"
        Me.LBunit_t.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_t.TabIndex = 2055
        Me.LBunit_t.Text = "un"
        Me.LBunit_t.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_pb
        '
        Me.LBunit_pb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_pb.Location = New System.Drawing.Point(269, 53)
        Me.LBunit_pb.Name = "LBunit_pb"
        Me.LBunit_pb.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_pb.TabIndex = 2054
        Me.LBunit_pb.Text = "un"
        Me.LBunit_pb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_Ro
        '
        Me.LBunit_Ro.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_Ro.Location = New System.Drawing.Point(269, 81)
        Me.LBunit_Ro.Name = "LBunit_Ro"
        Me.LBunit_Ro.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_Ro.TabIndex = 2053
        Me.LBunit_Ro.Text = "un"
        Me.LBunit_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_q
        '
        Me.LBunit_q.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_q.Location = New System.Drawing.Point(269, 109)
        Me.LBunit_q.Name = "LBunit_q"
        Me.LBunit_q.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_q.TabIndex = 2052
        Me.LBunit_q.Text = "un"
        Me.LBunit_q.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_REND
        '
        Me.LBunit_REND.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_REND.Location = New System.Drawing.Point(588, 53)
        Me.LBunit_REND.Name = "LBunit_REND"
        Me.LBunit_REND.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_REND.TabIndex = 2050
        Me.LBunit_REND.Text = "un"
        Me.LBunit_REND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HT
        '
        Me.LBunit_HT.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HT.Location = New System.Drawing.Point(269, 165)
        Me.LBunit_HT.Name = "LBunit_HT"
        Me.LBunit_HT.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HT.TabIndex = 2049
        Me.LBunit_HT.Text = "un"
        Me.LBunit_HT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HTST
        '
        Me.LBunit_HTST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HTST.Location = New System.Drawing.Point(269, 193)
        Me.LBunit_HTST.Name = "LBunit_HTST"
        Me.LBunit_HTST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HTST.TabIndex = 2048
        Me.LBunit_HTST.Text = "un"
        Me.LBunit_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HSST
        '
        Me.LBunit_HSST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HSST.Location = New System.Drawing.Point(269, 221)
        Me.LBunit_HSST.Name = "LBunit_HSST"
        Me.LBunit_HSST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HSST.TabIndex = 2047
        Me.LBunit_HSST.Text = "un"
        Me.LBunit_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_VP
        '
        Me.LBunit_VP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VP.Location = New System.Drawing.Point(588, 165)
        Me.LBunit_VP.Name = "LBunit_VP"
        Me.LBunit_VP.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VP.TabIndex = 2046
        Me.LBunit_VP.Text = "un"
        Me.LBunit_VP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_hs
        '
        Me.LBunit_hs.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_hs.Location = New System.Drawing.Point(269, 137)
        Me.LBunit_hs.Name = "LBunit_hs"
        Me.LBunit_hs.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_hs.TabIndex = 2045
        Me.LBunit_hs.Text = "un"
        Me.LBunit_hs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTSave
        '
        Me.BTSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSave.Location = New System.Drawing.Point(12, 418)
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
        Me.BTexit.Location = New System.Drawing.Point(506, 418)
        Me.BTexit.Name = "BTexit"
        Me.BTexit.Size = New System.Drawing.Size(150, 33)
        Me.BTexit.TabIndex = 1100
        Me.BTexit.Text = "BTexit"
        Me.BTexit.UseVisualStyleBackColor = False
        '
        'FRMmodification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(666, 454)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTexit)
        Me.Controls.Add(Me.BTSave)
        Me.Controls.Add(Me.GBinformations)
        Me.Controls.Add(Me.GBclass)
        Me.Controls.Add(Me.GBSelection)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMmodification"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FRMmodification"
        Me.GBSelection.ResumeLayout(False)
        Me.GBSelection.PerformLayout()
        Me.GBclass.ResumeLayout(False)
        Me.GBinformations.ResumeLayout(False)
        Me.GBinformations.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GBSelection As System.Windows.Forms.GroupBox
    Public WithEvents LBserie As System.Windows.Forms.Label
    Public WithEvents CBserieLine As System.Windows.Forms.ComboBox
    Public WithEvents GBclass As System.Windows.Forms.GroupBox
    Public WithEvents RBclSP As System.Windows.Forms.RadioButton
    Public WithEvents RBcl4 As System.Windows.Forms.RadioButton
    Public WithEvents RBcl3 As System.Windows.Forms.RadioButton
    Public WithEvents RBcl2 As System.Windows.Forms.RadioButton
    Public WithEvents RBcl1 As System.Windows.Forms.RadioButton
    Public WithEvents LBinfo_t As System.Windows.Forms.Label
    Public WithEvents TBinfo_pb As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_pb As System.Windows.Forms.Label
    Public WithEvents TBinfo_Ro As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_Ro As System.Windows.Forms.Label
    Public WithEvents TBinfo_q As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_q As System.Windows.Forms.Label
    Public WithEvents TBinfo_VD As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_VD As System.Windows.Forms.Label
    Public WithEvents TBinfo_HSST As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_HSST As System.Windows.Forms.Label
    Public WithEvents TBinfo_HTST As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_HTST As System.Windows.Forms.Label
    Public WithEvents TBinfo_HT As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_HT As System.Windows.Forms.Label
    Public WithEvents TBinfo_hs As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_hs As System.Windows.Forms.Label
    Public WithEvents TBinfo_R2 As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_R2 As System.Windows.Forms.Label
    Public WithEvents TBinfo_REND As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_REND As System.Windows.Forms.Label
    Public WithEvents TBinfo_VP As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_VP As System.Windows.Forms.Label
    Public WithEvents TBinfo_PABSE As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_PABSE As System.Windows.Forms.Label
    Public WithEvents TBinfo_PABST As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_PABST As System.Windows.Forms.Label
    Public WithEvents TBinfo_t As System.Windows.Forms.TextBox
    Public WithEvents GBinformations As System.Windows.Forms.GroupBox
    Public WithEvents BTSave As System.Windows.Forms.Button
    Public WithEvents CBsize As System.Windows.Forms.ComboBox
    Public WithEvents LBsize As System.Windows.Forms.Label
    Public WithEvents BTexit As System.Windows.Forms.Button
    Public WithEvents TB_angle As System.Windows.Forms.TextBox
    Public WithEvents LBangle As System.Windows.Forms.Label
    Public WithEvents TB_RC As System.Windows.Forms.TextBox
    Public WithEvents LBRC As System.Windows.Forms.Label
    Public WithEvents LBunit_VD As System.Windows.Forms.Label
    Public WithEvents LBunit_PABSE As System.Windows.Forms.Label
    Public WithEvents LBunit_PABST As System.Windows.Forms.Label
    Public WithEvents LBunit_R2 As System.Windows.Forms.Label
    Public WithEvents LBunit_t As System.Windows.Forms.Label
    Public WithEvents LBunit_pb As System.Windows.Forms.Label
    Public WithEvents LBunit_Ro As System.Windows.Forms.Label
    Public WithEvents LBunit_q As System.Windows.Forms.Label
    Public WithEvents LBunit_REND As System.Windows.Forms.Label
    Public WithEvents LBunit_HT As System.Windows.Forms.Label
    Public WithEvents LBunit_HTST As System.Windows.Forms.Label
    Public WithEvents LBunit_HSST As System.Windows.Forms.Label
    Public WithEvents LBunit_VP As System.Windows.Forms.Label
    Public WithEvents LBunit_hs As System.Windows.Forms.Label
    Public WithEvents BTclear As System.Windows.Forms.Button
    Public WithEvents RBclSR As System.Windows.Forms.RadioButton
    Public WithEvents RBclL As System.Windows.Forms.RadioButton
End Class
