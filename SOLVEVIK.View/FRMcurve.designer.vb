Partial Class FRMcurve
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMcurve))
        Dim ChartArea16 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TB_R2 = New System.Windows.Forms.TextBox()
        Me.LBrotation = New System.Windows.Forms.Label()
        Me.TB_Company = New System.Windows.Forms.TextBox()
        Me.LBkgm3 = New System.Windows.Forms.Label()
        Me.TB_Ro = New System.Windows.Forms.TextBox()
        Me.LBdensity = New System.Windows.Forms.Label()
        Me.TB_ChartTitle = New System.Windows.Forms.TextBox()
        Me.LBRPM = New System.Windows.Forms.Label()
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
        Me.TBinfo_rwa = New System.Windows.Forms.TextBox()
        Me.LBinfo_rwa = New System.Windows.Forms.Label()
        Me.TBinfo_t = New System.Windows.Forms.TextBox()
        Me.PrintFormSelection = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.BTprint = New System.Windows.Forms.Button()
        Me.Pblogo = New System.Windows.Forms.PictureBox()
        Me.CurveChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CBprinters = New System.Windows.Forms.ComboBox()
        Me.BTclearSerie = New System.Windows.Forms.Button()
        Me.LBdB = New System.Windows.Forms.Label()
        Me.LBsoundPower = New System.Windows.Forms.Label()
        Me.LBattenuationScale = New System.Windows.Forms.Label()
        Me.DGVattenuationDistance = New System.Windows.Forms.DataGridView()
        Me.LBsoundPowerScale = New System.Windows.Forms.Label()
        Me.TBsoundPowerScale = New System.Windows.Forms.TextBox()
        Me.DGVattenuationScale = New System.Windows.Forms.DataGridView()
        Me.GBattenuationScale = New System.Windows.Forms.GroupBox()
        Me.RBattC = New System.Windows.Forms.RadioButton()
        Me.RBattB = New System.Windows.Forms.RadioButton()
        Me.RBattA = New System.Windows.Forms.RadioButton()
        Me.TBattenuationDistance = New System.Windows.Forms.TextBox()
        Me.LBattenuationDistance = New System.Windows.Forms.Label()
        Me.DGVsoundPower = New System.Windows.Forms.DataGridView()
        Me.GBsoundPower = New System.Windows.Forms.GroupBox()
        Me.RBsoundC = New System.Windows.Forms.RadioButton()
        Me.RBsoundB = New System.Windows.Forms.RadioButton()
        Me.RBsoundA = New System.Windows.Forms.RadioButton()
        Me.GBNoise = New System.Windows.Forms.GroupBox()
        Me.DGVmanta = New System.Windows.Forms.DataGridView()
        Me.CBOXmanta = New System.Windows.Forms.CheckBox()
        Me.CBmanta = New System.Windows.Forms.ComboBox()
        Me.LBinfo_q_sel = New System.Windows.Forms.Label()
        Me.TBinfo_q_sel = New System.Windows.Forms.TextBox()
        Me.LBinfo_h_sel = New System.Windows.Forms.Label()
        Me.TBinfo_h_sel = New System.Windows.Forms.TextBox()
        Me.LBinfo_REND_sel = New System.Windows.Forms.Label()
        Me.TBinfo_REND_sel = New System.Windows.Forms.TextBox()
        Me.CBxFixed = New System.Windows.Forms.CheckBox()
        Me.LBunit_t = New System.Windows.Forms.Label()
        Me.LBunit_HT = New System.Windows.Forms.Label()
        Me.LBunit_rwa = New System.Windows.Forms.Label()
        Me.LBunit_PABSE = New System.Windows.Forms.Label()
        Me.LBunit_PABST = New System.Windows.Forms.Label()
        Me.LBunit_R2 = New System.Windows.Forms.Label()
        Me.LBunit_pb = New System.Windows.Forms.Label()
        Me.LBunit_Ro = New System.Windows.Forms.Label()
        Me.LBunit_q = New System.Windows.Forms.Label()
        Me.LBunit_VD = New System.Windows.Forms.Label()
        Me.LBunit_REND = New System.Windows.Forms.Label()
        Me.LBunit_HTST = New System.Windows.Forms.Label()
        Me.LBunit_HSST = New System.Windows.Forms.Label()
        Me.LBunit_VP = New System.Windows.Forms.Label()
        Me.LBunit_hs = New System.Windows.Forms.Label()
        Me.BTaten = New System.Windows.Forms.Button()
        Me.LbGraph_ht = New System.Windows.Forms.Label()
        Me.LbGraph_hs = New System.Windows.Forms.Label()
        Me.LbGraph_REND = New System.Windows.Forms.Label()
        Me.TbObservation = New System.Windows.Forms.TextBox()
        Me.LbObservation = New System.Windows.Forms.Label()
        CType(Me.Pblogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurveChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVattenuationDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVattenuationScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBattenuationScale.SuspendLayout()
        CType(Me.DGVsoundPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBsoundPower.SuspendLayout()
        Me.GBNoise.SuspendLayout()
        CType(Me.DGVmanta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TB_R2
        '
        Me.TB_R2.BackColor = System.Drawing.Color.White
        Me.TB_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_R2.Location = New System.Drawing.Point(527, 53)
        Me.TB_R2.MaxLength = 5
        Me.TB_R2.Name = "TB_R2"
        Me.TB_R2.ReadOnly = True
        Me.TB_R2.Size = New System.Drawing.Size(56, 22)
        Me.TB_R2.TabIndex = 25
        Me.TB_R2.TabStop = False
        Me.TB_R2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBrotation
        '
        Me.LBrotation.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBrotation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBrotation.Location = New System.Drawing.Point(422, 52)
        Me.LBrotation.Name = "LBrotation"
        Me.LBrotation.Size = New System.Drawing.Size(103, 24)
        Me.LBrotation.TabIndex = 123
        Me.LBrotation.Text = "LBrotation"
        Me.LBrotation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Company
        '
        Me.TB_Company.BackColor = System.Drawing.Color.White
        Me.TB_Company.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Company.Location = New System.Drawing.Point(72, 2)
        Me.TB_Company.MaxLength = 4
        Me.TB_Company.Name = "TB_Company"
        Me.TB_Company.ReadOnly = True
        Me.TB_Company.Size = New System.Drawing.Size(653, 22)
        Me.TB_Company.TabIndex = 20
        Me.TB_Company.TabStop = False
        Me.TB_Company.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBkgm3
        '
        Me.LBkgm3.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBkgm3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBkgm3.Location = New System.Drawing.Point(315, 52)
        Me.LBkgm3.Name = "LBkgm3"
        Me.LBkgm3.Size = New System.Drawing.Size(57, 24)
        Me.LBkgm3.TabIndex = 117
        Me.LBkgm3.Text = "LBkgm3"
        Me.LBkgm3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Ro
        '
        Me.TB_Ro.BackColor = System.Drawing.Color.White
        Me.TB_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ro.Location = New System.Drawing.Point(257, 53)
        Me.TB_Ro.MaxLength = 4
        Me.TB_Ro.Name = "TB_Ro"
        Me.TB_Ro.ReadOnly = True
        Me.TB_Ro.Size = New System.Drawing.Size(56, 22)
        Me.TB_Ro.TabIndex = 15
        Me.TB_Ro.TabStop = False
        Me.TB_Ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBdensity
        '
        Me.LBdensity.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBdensity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBdensity.Location = New System.Drawing.Point(119, 52)
        Me.LBdensity.Name = "LBdensity"
        Me.LBdensity.Size = New System.Drawing.Size(136, 24)
        Me.LBdensity.TabIndex = 115
        Me.LBdensity.Text = "LBdensity"
        Me.LBdensity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_ChartTitle
        '
        Me.TB_ChartTitle.BackColor = System.Drawing.Color.White
        Me.TB_ChartTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ChartTitle.Location = New System.Drawing.Point(72, 26)
        Me.TB_ChartTitle.MaxLength = 10
        Me.TB_ChartTitle.Name = "TB_ChartTitle"
        Me.TB_ChartTitle.ReadOnly = True
        Me.TB_ChartTitle.Size = New System.Drawing.Size(653, 22)
        Me.TB_ChartTitle.TabIndex = 305
        Me.TB_ChartTitle.TabStop = False
        Me.TB_ChartTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBRPM
        '
        Me.LBRPM.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBRPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBRPM.Location = New System.Drawing.Point(585, 52)
        Me.LBRPM.Name = "LBRPM"
        Me.LBRPM.Size = New System.Drawing.Size(55, 24)
        Me.LBRPM.TabIndex = 115
        Me.LBRPM.Text = "LBRPM"
        Me.LBRPM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBinfo_t
        '
        Me.LBinfo_t.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_t.Location = New System.Drawing.Point(1, 569)
        Me.LBinfo_t.Name = "LBinfo_t"
        Me.LBinfo_t.Size = New System.Drawing.Size(151, 24)
        Me.LBinfo_t.TabIndex = 2001
        Me.LBinfo_t.Text = "LBinfo_t"
        Me.LBinfo_t.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_pb
        '
        Me.TBinfo_pb.BackColor = System.Drawing.Color.White
        Me.TBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_pb.Location = New System.Drawing.Point(154, 598)
        Me.TBinfo_pb.MaxLength = 10
        Me.TBinfo_pb.Name = "TBinfo_pb"
        Me.TBinfo_pb.ReadOnly = True
        Me.TBinfo_pb.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_pb.TabIndex = 910
        Me.TBinfo_pb.TabStop = False
        Me.TBinfo_pb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_pb
        '
        Me.LBinfo_pb.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_pb.Location = New System.Drawing.Point(1, 597)
        Me.LBinfo_pb.Name = "LBinfo_pb"
        Me.LBinfo_pb.Size = New System.Drawing.Size(151, 24)
        Me.LBinfo_pb.TabIndex = 2003
        Me.LBinfo_pb.Text = "LBinfo_pb"
        Me.LBinfo_pb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_Ro
        '
        Me.TBinfo_Ro.BackColor = System.Drawing.Color.White
        Me.TBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_Ro.Location = New System.Drawing.Point(154, 626)
        Me.TBinfo_Ro.MaxLength = 10
        Me.TBinfo_Ro.Name = "TBinfo_Ro"
        Me.TBinfo_Ro.ReadOnly = True
        Me.TBinfo_Ro.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_Ro.TabIndex = 915
        Me.TBinfo_Ro.TabStop = False
        Me.TBinfo_Ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_Ro
        '
        Me.LBinfo_Ro.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_Ro.Location = New System.Drawing.Point(1, 625)
        Me.LBinfo_Ro.Name = "LBinfo_Ro"
        Me.LBinfo_Ro.Size = New System.Drawing.Size(151, 24)
        Me.LBinfo_Ro.TabIndex = 2005
        Me.LBinfo_Ro.Text = "LBinfo_Ro"
        Me.LBinfo_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_q
        '
        Me.TBinfo_q.BackColor = System.Drawing.Color.White
        Me.TBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_q.Location = New System.Drawing.Point(365, 570)
        Me.TBinfo_q.MaxLength = 10
        Me.TBinfo_q.Name = "TBinfo_q"
        Me.TBinfo_q.ReadOnly = True
        Me.TBinfo_q.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_q.TabIndex = 920
        Me.TBinfo_q.TabStop = False
        Me.TBinfo_q.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_q
        '
        Me.LBinfo_q.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_q.Location = New System.Drawing.Point(267, 569)
        Me.LBinfo_q.Name = "LBinfo_q"
        Me.LBinfo_q.Size = New System.Drawing.Size(96, 24)
        Me.LBinfo_q.TabIndex = 2007
        Me.LBinfo_q.Text = "LBinfo_q"
        Me.LBinfo_q.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VD
        '
        Me.TBinfo_VD.BackColor = System.Drawing.Color.White
        Me.TBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VD.Location = New System.Drawing.Point(617, 570)
        Me.TBinfo_VD.MaxLength = 10
        Me.TBinfo_VD.Name = "TBinfo_VD"
        Me.TBinfo_VD.ReadOnly = True
        Me.TBinfo_VD.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VD.TabIndex = 945
        Me.TBinfo_VD.TabStop = False
        Me.TBinfo_VD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VD
        '
        Me.LBinfo_VD.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VD.Location = New System.Drawing.Point(477, 569)
        Me.LBinfo_VD.Name = "LBinfo_VD"
        Me.LBinfo_VD.Size = New System.Drawing.Size(138, 24)
        Me.LBinfo_VD.TabIndex = 2017
        Me.LBinfo_VD.Text = "LBinfo_VD"
        Me.LBinfo_VD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HSST
        '
        Me.TBinfo_HSST.BackColor = System.Drawing.Color.White
        Me.TBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HSST.Location = New System.Drawing.Point(365, 682)
        Me.TBinfo_HSST.MaxLength = 10
        Me.TBinfo_HSST.Name = "TBinfo_HSST"
        Me.TBinfo_HSST.ReadOnly = True
        Me.TBinfo_HSST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HSST.TabIndex = 940
        Me.TBinfo_HSST.TabStop = False
        Me.TBinfo_HSST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HSST
        '
        Me.LBinfo_HSST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HSST.Location = New System.Drawing.Point(267, 681)
        Me.LBinfo_HSST.Name = "LBinfo_HSST"
        Me.LBinfo_HSST.Size = New System.Drawing.Size(96, 24)
        Me.LBinfo_HSST.TabIndex = 2015
        Me.LBinfo_HSST.Text = "LBinfo_HSST"
        Me.LBinfo_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HTST
        '
        Me.TBinfo_HTST.BackColor = System.Drawing.Color.White
        Me.TBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HTST.Location = New System.Drawing.Point(365, 654)
        Me.TBinfo_HTST.MaxLength = 10
        Me.TBinfo_HTST.Name = "TBinfo_HTST"
        Me.TBinfo_HTST.ReadOnly = True
        Me.TBinfo_HTST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HTST.TabIndex = 935
        Me.TBinfo_HTST.TabStop = False
        Me.TBinfo_HTST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HTST
        '
        Me.LBinfo_HTST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HTST.Location = New System.Drawing.Point(267, 653)
        Me.LBinfo_HTST.Name = "LBinfo_HTST"
        Me.LBinfo_HTST.Size = New System.Drawing.Size(96, 24)
        Me.LBinfo_HTST.TabIndex = 2013
        Me.LBinfo_HTST.Text = "LBinfo_HTST"
        Me.LBinfo_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HT
        '
        Me.TBinfo_HT.BackColor = System.Drawing.Color.White
        Me.TBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HT.Location = New System.Drawing.Point(365, 626)
        Me.TBinfo_HT.MaxLength = 10
        Me.TBinfo_HT.Name = "TBinfo_HT"
        Me.TBinfo_HT.ReadOnly = True
        Me.TBinfo_HT.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HT.TabIndex = 930
        Me.TBinfo_HT.TabStop = False
        Me.TBinfo_HT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HT
        '
        Me.LBinfo_HT.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HT.Location = New System.Drawing.Point(267, 625)
        Me.LBinfo_HT.Name = "LBinfo_HT"
        Me.LBinfo_HT.Size = New System.Drawing.Size(96, 24)
        Me.LBinfo_HT.TabIndex = 2011
        Me.LBinfo_HT.Text = "LBinfo_HT"
        Me.LBinfo_HT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_hs
        '
        Me.TBinfo_hs.BackColor = System.Drawing.Color.White
        Me.TBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_hs.Location = New System.Drawing.Point(365, 598)
        Me.TBinfo_hs.MaxLength = 10
        Me.TBinfo_hs.Name = "TBinfo_hs"
        Me.TBinfo_hs.ReadOnly = True
        Me.TBinfo_hs.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_hs.TabIndex = 925
        Me.TBinfo_hs.TabStop = False
        Me.TBinfo_hs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_hs
        '
        Me.LBinfo_hs.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_hs.Location = New System.Drawing.Point(267, 597)
        Me.LBinfo_hs.Name = "LBinfo_hs"
        Me.LBinfo_hs.Size = New System.Drawing.Size(96, 24)
        Me.LBinfo_hs.TabIndex = 2009
        Me.LBinfo_hs.Text = "LBinfo_hs"
        Me.LBinfo_hs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_R2
        '
        Me.TBinfo_R2.BackColor = System.Drawing.Color.White
        Me.TBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_R2.Location = New System.Drawing.Point(154, 682)
        Me.TBinfo_R2.MaxLength = 10
        Me.TBinfo_R2.Name = "TBinfo_R2"
        Me.TBinfo_R2.ReadOnly = True
        Me.TBinfo_R2.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_R2.TabIndex = 955
        Me.TBinfo_R2.TabStop = False
        Me.TBinfo_R2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_R2
        '
        Me.LBinfo_R2.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_R2.Location = New System.Drawing.Point(1, 681)
        Me.LBinfo_R2.Name = "LBinfo_R2"
        Me.LBinfo_R2.Size = New System.Drawing.Size(151, 24)
        Me.LBinfo_R2.TabIndex = 2021
        Me.LBinfo_R2.Text = "LBinfo_R2"
        Me.LBinfo_R2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_REND
        '
        Me.TBinfo_REND.BackColor = System.Drawing.Color.White
        Me.TBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_REND.Location = New System.Drawing.Point(154, 654)
        Me.TBinfo_REND.MaxLength = 10
        Me.TBinfo_REND.Name = "TBinfo_REND"
        Me.TBinfo_REND.ReadOnly = True
        Me.TBinfo_REND.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_REND.TabIndex = 950
        Me.TBinfo_REND.TabStop = False
        Me.TBinfo_REND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_REND
        '
        Me.LBinfo_REND.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_REND.Location = New System.Drawing.Point(1, 653)
        Me.LBinfo_REND.Name = "LBinfo_REND"
        Me.LBinfo_REND.Size = New System.Drawing.Size(151, 24)
        Me.LBinfo_REND.TabIndex = 2019
        Me.LBinfo_REND.Text = "LBinfo_REND"
        Me.LBinfo_REND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VP
        '
        Me.TBinfo_VP.BackColor = System.Drawing.Color.White
        Me.TBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VP.Location = New System.Drawing.Point(617, 654)
        Me.TBinfo_VP.MaxLength = 10
        Me.TBinfo_VP.Name = "TBinfo_VP"
        Me.TBinfo_VP.ReadOnly = True
        Me.TBinfo_VP.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VP.TabIndex = 970
        Me.TBinfo_VP.TabStop = False
        Me.TBinfo_VP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VP
        '
        Me.LBinfo_VP.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VP.Location = New System.Drawing.Point(477, 653)
        Me.LBinfo_VP.Name = "LBinfo_VP"
        Me.LBinfo_VP.Size = New System.Drawing.Size(138, 24)
        Me.LBinfo_VP.TabIndex = 2027
        Me.LBinfo_VP.Text = "LBinfo_VP"
        Me.LBinfo_VP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABSE
        '
        Me.TBinfo_PABSE.BackColor = System.Drawing.Color.White
        Me.TBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABSE.Location = New System.Drawing.Point(617, 626)
        Me.TBinfo_PABSE.MaxLength = 10
        Me.TBinfo_PABSE.Name = "TBinfo_PABSE"
        Me.TBinfo_PABSE.ReadOnly = True
        Me.TBinfo_PABSE.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABSE.TabIndex = 965
        Me.TBinfo_PABSE.TabStop = False
        Me.TBinfo_PABSE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABSE
        '
        Me.LBinfo_PABSE.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABSE.Location = New System.Drawing.Point(477, 625)
        Me.LBinfo_PABSE.Name = "LBinfo_PABSE"
        Me.LBinfo_PABSE.Size = New System.Drawing.Size(138, 24)
        Me.LBinfo_PABSE.TabIndex = 2025
        Me.LBinfo_PABSE.Text = "LBinfo_PABSE"
        Me.LBinfo_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABST
        '
        Me.TBinfo_PABST.BackColor = System.Drawing.Color.White
        Me.TBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABST.Location = New System.Drawing.Point(617, 598)
        Me.TBinfo_PABST.MaxLength = 10
        Me.TBinfo_PABST.Name = "TBinfo_PABST"
        Me.TBinfo_PABST.ReadOnly = True
        Me.TBinfo_PABST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABST.TabIndex = 960
        Me.TBinfo_PABST.TabStop = False
        Me.TBinfo_PABST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABST
        '
        Me.LBinfo_PABST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABST.Location = New System.Drawing.Point(477, 597)
        Me.LBinfo_PABST.Name = "LBinfo_PABST"
        Me.LBinfo_PABST.Size = New System.Drawing.Size(138, 24)
        Me.LBinfo_PABST.TabIndex = 2023
        Me.LBinfo_PABST.Text = "LBinfo_PABST"
        Me.LBinfo_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_rwa
        '
        Me.TBinfo_rwa.BackColor = System.Drawing.Color.White
        Me.TBinfo_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_rwa.Location = New System.Drawing.Point(617, 682)
        Me.TBinfo_rwa.MaxLength = 10
        Me.TBinfo_rwa.Name = "TBinfo_rwa"
        Me.TBinfo_rwa.ReadOnly = True
        Me.TBinfo_rwa.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_rwa.TabIndex = 975
        Me.TBinfo_rwa.TabStop = False
        Me.TBinfo_rwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_rwa
        '
        Me.LBinfo_rwa.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBinfo_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_rwa.Location = New System.Drawing.Point(477, 681)
        Me.LBinfo_rwa.Name = "LBinfo_rwa"
        Me.LBinfo_rwa.Size = New System.Drawing.Size(138, 24)
        Me.LBinfo_rwa.TabIndex = 2029
        Me.LBinfo_rwa.Text = "LBinfo_rwa"
        Me.LBinfo_rwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_t
        '
        Me.TBinfo_t.BackColor = System.Drawing.Color.White
        Me.TBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_t.Location = New System.Drawing.Point(154, 570)
        Me.TBinfo_t.MaxLength = 10
        Me.TBinfo_t.Name = "TBinfo_t"
        Me.TBinfo_t.ReadOnly = True
        Me.TBinfo_t.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_t.TabIndex = 905
        Me.TBinfo_t.TabStop = False
        Me.TBinfo_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrintFormSelection
        '
        Me.PrintFormSelection.DocumentName = "document"
        Me.PrintFormSelection.Form = Me
        Me.PrintFormSelection.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview
        Me.PrintFormSelection.PrinterSettings = CType(resources.GetObject("PrintFormSelection.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintFormSelection.PrintFileName = Nothing
        '
        'BTprint
        '
        Me.BTprint.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.BTprint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTprint.Location = New System.Drawing.Point(914, 27)
        Me.BTprint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTprint.Name = "BTprint"
        Me.BTprint.Size = New System.Drawing.Size(85, 26)
        Me.BTprint.TabIndex = 2010
        Me.BTprint.Text = "BTprint"
        Me.BTprint.UseVisualStyleBackColor = False
        '
        'Pblogo
        '
        Me.Pblogo.BackgroundImage = CType(resources.GetObject("Pblogo.BackgroundImage"), System.Drawing.Image)
        Me.Pblogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pblogo.Location = New System.Drawing.Point(1, 1)
        Me.Pblogo.Name = "Pblogo"
        Me.Pblogo.Size = New System.Drawing.Size(70, 70)
        Me.Pblogo.TabIndex = 2032
        Me.Pblogo.TabStop = False
        '
        'CurveChart
        '
        ChartArea16.Name = "ChartArea1"
        Me.CurveChart.ChartAreas.Add(ChartArea16)
        Me.CurveChart.Location = New System.Drawing.Point(55, 84)
        Me.CurveChart.Name = "CurveChart"
        Me.CurveChart.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series16.BorderWidth = 2
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series16.IsVisibleInLegend = False
        Series16.Name = "Series1"
        Me.CurveChart.Series.Add(Series16)
        Me.CurveChart.Size = New System.Drawing.Size(648, 454)
        Me.CurveChart.TabIndex = 50
        '
        'CBprinters
        '
        Me.CBprinters.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBprinters.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBprinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBprinters.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBprinters.FormattingEnabled = True
        Me.CBprinters.Location = New System.Drawing.Point(731, 1)
        Me.CBprinters.Name = "CBprinters"
        Me.CBprinters.Size = New System.Drawing.Size(269, 24)
        Me.CBprinters.TabIndex = 2000
        '
        'BTclearSerie
        '
        Me.BTclearSerie.BackColor = System.Drawing.Color.Yellow
        Me.BTclearSerie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTclearSerie.Location = New System.Drawing.Point(730, 27)
        Me.BTclearSerie.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTclearSerie.Name = "BTclearSerie"
        Me.BTclearSerie.Size = New System.Drawing.Size(110, 26)
        Me.BTclearSerie.TabIndex = 1000
        Me.BTclearSerie.Text = "BTclearSerie"
        Me.BTclearSerie.UseVisualStyleBackColor = False
        '
        'LBdB
        '
        Me.LBdB.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBdB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBdB.Location = New System.Drawing.Point(310, 282)
        Me.LBdB.Name = "LBdB"
        Me.LBdB.Size = New System.Drawing.Size(40, 24)
        Me.LBdB.TabIndex = 2045
        Me.LBdB.Text = "LBdB"
        Me.LBdB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBsoundPower
        '
        Me.LBsoundPower.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBsoundPower.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBsoundPower.Location = New System.Drawing.Point(6, 76)
        Me.LBsoundPower.Name = "LBsoundPower"
        Me.LBsoundPower.Size = New System.Drawing.Size(344, 24)
        Me.LBsoundPower.TabIndex = 2044
        Me.LBsoundPower.Text = "LBsoundPower"
        Me.LBsoundPower.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBattenuationScale
        '
        Me.LBattenuationScale.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBattenuationScale.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBattenuationScale.Location = New System.Drawing.Point(6, 208)
        Me.LBattenuationScale.Name = "LBattenuationScale"
        Me.LBattenuationScale.Size = New System.Drawing.Size(344, 24)
        Me.LBattenuationScale.TabIndex = 2043
        Me.LBattenuationScale.Text = "LBattenuationScale"
        Me.LBattenuationScale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVattenuationDistance
        '
        Me.DGVattenuationDistance.AllowUserToAddRows = False
        Me.DGVattenuationDistance.AllowUserToResizeColumns = False
        Me.DGVattenuationDistance.AllowUserToResizeRows = False
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.LightGray
        Me.DGVattenuationDistance.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        Me.DGVattenuationDistance.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVattenuationDistance.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.DGVattenuationDistance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVattenuationDistance.EnableHeadersVisualStyles = False
        Me.DGVattenuationDistance.Location = New System.Drawing.Point(6, 436)
        Me.DGVattenuationDistance.MultiSelect = False
        Me.DGVattenuationDistance.Name = "DGVattenuationDistance"
        Me.DGVattenuationDistance.ReadOnly = True
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVattenuationDistance.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.DGVattenuationDistance.RowHeadersVisible = False
        Me.DGVattenuationDistance.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVattenuationDistance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVattenuationDistance.Size = New System.Drawing.Size(344, 244)
        Me.DGVattenuationDistance.TabIndex = 500
        '
        'LBsoundPowerScale
        '
        Me.LBsoundPowerScale.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBsoundPowerScale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBsoundPowerScale.Location = New System.Drawing.Point(6, 282)
        Me.LBsoundPowerScale.Name = "LBsoundPowerScale"
        Me.LBsoundPowerScale.Size = New System.Drawing.Size(255, 24)
        Me.LBsoundPowerScale.TabIndex = 2042
        Me.LBsoundPowerScale.Text = "LBsoundPowerScale"
        Me.LBsoundPowerScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBsoundPowerScale
        '
        Me.TBsoundPowerScale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBsoundPowerScale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBsoundPowerScale.Location = New System.Drawing.Point(263, 283)
        Me.TBsoundPowerScale.MaxLength = 10
        Me.TBsoundPowerScale.Name = "TBsoundPowerScale"
        Me.TBsoundPowerScale.ReadOnly = True
        Me.TBsoundPowerScale.Size = New System.Drawing.Size(45, 22)
        Me.TBsoundPowerScale.TabIndex = 2041
        Me.TBsoundPowerScale.TabStop = False
        Me.TBsoundPowerScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DGVattenuationScale
        '
        Me.DGVattenuationScale.AllowUserToAddRows = False
        Me.DGVattenuationScale.AllowUserToDeleteRows = False
        Me.DGVattenuationScale.AllowUserToResizeColumns = False
        Me.DGVattenuationScale.AllowUserToResizeRows = False
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.LightGray
        Me.DGVattenuationScale.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle36
        Me.DGVattenuationScale.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVattenuationScale.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.DGVattenuationScale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVattenuationScale.EnableHeadersVisualStyles = False
        Me.DGVattenuationScale.Location = New System.Drawing.Point(6, 235)
        Me.DGVattenuationScale.MultiSelect = False
        Me.DGVattenuationScale.Name = "DGVattenuationScale"
        Me.DGVattenuationScale.ReadOnly = True
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVattenuationScale.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.DGVattenuationScale.RowHeadersVisible = False
        Me.DGVattenuationScale.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVattenuationScale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVattenuationScale.Size = New System.Drawing.Size(344, 44)
        Me.DGVattenuationScale.TabIndex = 2040
        Me.DGVattenuationScale.TabStop = False
        '
        'GBattenuationScale
        '
        Me.GBattenuationScale.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBattenuationScale.Controls.Add(Me.RBattC)
        Me.GBattenuationScale.Controls.Add(Me.RBattB)
        Me.GBattenuationScale.Controls.Add(Me.RBattA)
        Me.GBattenuationScale.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBattenuationScale.Location = New System.Drawing.Point(6, 153)
        Me.GBattenuationScale.Name = "GBattenuationScale"
        Me.GBattenuationScale.Size = New System.Drawing.Size(344, 52)
        Me.GBattenuationScale.TabIndex = 200
        Me.GBattenuationScale.TabStop = False
        Me.GBattenuationScale.Text = "GBattenuationScale"
        '
        'RBattC
        '
        Me.RBattC.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBattC.Location = New System.Drawing.Point(238, 29)
        Me.RBattC.Name = "RBattC"
        Me.RBattC.Size = New System.Drawing.Size(100, 20)
        Me.RBattC.TabIndex = 215
        Me.RBattC.Tag = "C"
        Me.RBattC.Text = "RBattC"
        Me.RBattC.UseVisualStyleBackColor = True
        '
        'RBattB
        '
        Me.RBattB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBattB.Location = New System.Drawing.Point(122, 29)
        Me.RBattB.Name = "RBattB"
        Me.RBattB.Size = New System.Drawing.Size(100, 20)
        Me.RBattB.TabIndex = 210
        Me.RBattB.Tag = "B"
        Me.RBattB.Text = "RBattB"
        Me.RBattB.UseVisualStyleBackColor = True
        '
        'RBattA
        '
        Me.RBattA.Checked = True
        Me.RBattA.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBattA.Location = New System.Drawing.Point(9, 29)
        Me.RBattA.Name = "RBattA"
        Me.RBattA.Size = New System.Drawing.Size(100, 20)
        Me.RBattA.TabIndex = 205
        Me.RBattA.Tag = "A"
        Me.RBattA.Text = "RBattA"
        Me.RBattA.UseVisualStyleBackColor = True
        '
        'TBattenuationDistance
        '
        Me.TBattenuationDistance.Enabled = False
        Me.TBattenuationDistance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBattenuationDistance.Location = New System.Drawing.Point(305, 410)
        Me.TBattenuationDistance.MaxLength = 4
        Me.TBattenuationDistance.Name = "TBattenuationDistance"
        Me.TBattenuationDistance.Size = New System.Drawing.Size(45, 22)
        Me.TBattenuationDistance.TabIndex = 400
        Me.TBattenuationDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBattenuationDistance
        '
        Me.LBattenuationDistance.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBattenuationDistance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBattenuationDistance.Location = New System.Drawing.Point(6, 409)
        Me.LBattenuationDistance.Name = "LBattenuationDistance"
        Me.LBattenuationDistance.Size = New System.Drawing.Size(297, 24)
        Me.LBattenuationDistance.TabIndex = 115
        Me.LBattenuationDistance.Text = "LBattenuationDistance"
        Me.LBattenuationDistance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGVsoundPower
        '
        Me.DGVsoundPower.AllowUserToAddRows = False
        Me.DGVsoundPower.AllowUserToDeleteRows = False
        Me.DGVsoundPower.AllowUserToResizeColumns = False
        Me.DGVsoundPower.AllowUserToResizeRows = False
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.LightGray
        Me.DGVsoundPower.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.DGVsoundPower.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVsoundPower.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DGVsoundPower.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVsoundPower.EnableHeadersVisualStyles = False
        Me.DGVsoundPower.Location = New System.Drawing.Point(6, 103)
        Me.DGVsoundPower.MultiSelect = False
        Me.DGVsoundPower.Name = "DGVsoundPower"
        Me.DGVsoundPower.ReadOnly = True
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVsoundPower.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DGVsoundPower.RowHeadersVisible = False
        Me.DGVsoundPower.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVsoundPower.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVsoundPower.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVsoundPower.Size = New System.Drawing.Size(344, 44)
        Me.DGVsoundPower.TabIndex = 2039
        Me.DGVsoundPower.TabStop = False
        '
        'GBsoundPower
        '
        Me.GBsoundPower.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBsoundPower.Controls.Add(Me.RBsoundC)
        Me.GBsoundPower.Controls.Add(Me.RBsoundB)
        Me.GBsoundPower.Controls.Add(Me.RBsoundA)
        Me.GBsoundPower.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBsoundPower.Location = New System.Drawing.Point(6, 21)
        Me.GBsoundPower.Name = "GBsoundPower"
        Me.GBsoundPower.Size = New System.Drawing.Size(344, 52)
        Me.GBsoundPower.TabIndex = 100
        Me.GBsoundPower.TabStop = False
        Me.GBsoundPower.Text = "GBsoundPower"
        '
        'RBsoundC
        '
        Me.RBsoundC.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBsoundC.Location = New System.Drawing.Point(238, 29)
        Me.RBsoundC.Name = "RBsoundC"
        Me.RBsoundC.Size = New System.Drawing.Size(100, 20)
        Me.RBsoundC.TabIndex = 115
        Me.RBsoundC.Tag = "C"
        Me.RBsoundC.Text = "RBsoundC"
        Me.RBsoundC.UseVisualStyleBackColor = True
        '
        'RBsoundB
        '
        Me.RBsoundB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBsoundB.Location = New System.Drawing.Point(122, 29)
        Me.RBsoundB.Name = "RBsoundB"
        Me.RBsoundB.Size = New System.Drawing.Size(100, 20)
        Me.RBsoundB.TabIndex = 110
        Me.RBsoundB.Tag = "B"
        Me.RBsoundB.Text = "RBsoundB"
        Me.RBsoundB.UseVisualStyleBackColor = True
        '
        'RBsoundA
        '
        Me.RBsoundA.Checked = True
        Me.RBsoundA.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBsoundA.Location = New System.Drawing.Point(9, 29)
        Me.RBsoundA.Name = "RBsoundA"
        Me.RBsoundA.Size = New System.Drawing.Size(100, 20)
        Me.RBsoundA.TabIndex = 105
        Me.RBsoundA.TabStop = True
        Me.RBsoundA.Tag = "A"
        Me.RBsoundA.Text = "RBsoundA"
        Me.RBsoundA.UseVisualStyleBackColor = True
        '
        'GBNoise
        '
        Me.GBNoise.Controls.Add(Me.DGVmanta)
        Me.GBNoise.Controls.Add(Me.CBOXmanta)
        Me.GBNoise.Controls.Add(Me.CBmanta)
        Me.GBNoise.Controls.Add(Me.TBattenuationDistance)
        Me.GBNoise.Controls.Add(Me.LBdB)
        Me.GBNoise.Controls.Add(Me.LBsoundPower)
        Me.GBNoise.Controls.Add(Me.LBattenuationDistance)
        Me.GBNoise.Controls.Add(Me.LBattenuationScale)
        Me.GBNoise.Controls.Add(Me.DGVattenuationDistance)
        Me.GBNoise.Controls.Add(Me.LBsoundPowerScale)
        Me.GBNoise.Controls.Add(Me.TBsoundPowerScale)
        Me.GBNoise.Controls.Add(Me.DGVattenuationScale)
        Me.GBNoise.Controls.Add(Me.GBattenuationScale)
        Me.GBNoise.Controls.Add(Me.DGVsoundPower)
        Me.GBNoise.Controls.Add(Me.GBsoundPower)
        Me.GBNoise.Location = New System.Drawing.Point(725, 75)
        Me.GBNoise.Name = "GBNoise"
        Me.GBNoise.Size = New System.Drawing.Size(356, 686)
        Me.GBNoise.TabIndex = 2046
        Me.GBNoise.TabStop = False
        Me.GBNoise.Text = "GBNoise"
        '
        'DGVmanta
        '
        Me.DGVmanta.AllowUserToAddRows = False
        Me.DGVmanta.AllowUserToDeleteRows = False
        Me.DGVmanta.AllowUserToResizeColumns = False
        Me.DGVmanta.AllowUserToResizeRows = False
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.LightGray
        Me.DGVmanta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.DGVmanta.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVmanta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.DGVmanta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVmanta.Enabled = False
        Me.DGVmanta.EnableHeadersVisualStyles = False
        Me.DGVmanta.Location = New System.Drawing.Point(6, 362)
        Me.DGVmanta.MultiSelect = False
        Me.DGVmanta.Name = "DGVmanta"
        Me.DGVmanta.ReadOnly = True
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVmanta.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.DGVmanta.RowHeadersVisible = False
        Me.DGVmanta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVmanta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVmanta.Size = New System.Drawing.Size(344, 44)
        Me.DGVmanta.TabIndex = 2049
        Me.DGVmanta.TabStop = False
        Me.DGVmanta.Visible = False
        '
        'CBOXmanta
        '
        Me.CBOXmanta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CBOXmanta.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBOXmanta.Location = New System.Drawing.Point(6, 309)
        Me.CBOXmanta.Name = "CBOXmanta"
        Me.CBOXmanta.Size = New System.Drawing.Size(344, 24)
        Me.CBOXmanta.TabIndex = 300
        Me.CBOXmanta.Text = "CBOXmanta"
        Me.CBOXmanta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBOXmanta.UseVisualStyleBackColor = False
        Me.CBOXmanta.Visible = False
        '
        'CBmanta
        '
        Me.CBmanta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBmanta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBmanta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBmanta.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBmanta.FormattingEnabled = True
        Me.CBmanta.Location = New System.Drawing.Point(6, 335)
        Me.CBmanta.Name = "CBmanta"
        Me.CBmanta.Size = New System.Drawing.Size(344, 24)
        Me.CBmanta.TabIndex = 310
        Me.CBmanta.Visible = False
        '
        'LBinfo_q_sel
        '
        Me.LBinfo_q_sel.BackColor = System.Drawing.Color.PaleGreen
        Me.LBinfo_q_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_q_sel.Location = New System.Drawing.Point(1, 541)
        Me.LBinfo_q_sel.Name = "LBinfo_q_sel"
        Me.LBinfo_q_sel.Size = New System.Drawing.Size(120, 24)
        Me.LBinfo_q_sel.TabIndex = 2050
        Me.LBinfo_q_sel.Text = "LBinfo_q_sel"
        Me.LBinfo_q_sel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_q_sel
        '
        Me.TBinfo_q_sel.BackColor = System.Drawing.Color.White
        Me.TBinfo_q_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_q_sel.Location = New System.Drawing.Point(127, 541)
        Me.TBinfo_q_sel.MaxLength = 10
        Me.TBinfo_q_sel.Name = "TBinfo_q_sel"
        Me.TBinfo_q_sel.ReadOnly = True
        Me.TBinfo_q_sel.Size = New System.Drawing.Size(69, 22)
        Me.TBinfo_q_sel.TabIndex = 2047
        Me.TBinfo_q_sel.TabStop = False
        Me.TBinfo_q_sel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBinfo_h_sel
        '
        Me.LBinfo_h_sel.BackColor = System.Drawing.Color.PaleGreen
        Me.LBinfo_h_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_h_sel.Location = New System.Drawing.Point(202, 541)
        Me.LBinfo_h_sel.Name = "LBinfo_h_sel"
        Me.LBinfo_h_sel.Size = New System.Drawing.Size(120, 24)
        Me.LBinfo_h_sel.TabIndex = 2051
        Me.LBinfo_h_sel.Text = "LBinfo_h_sel"
        Me.LBinfo_h_sel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_h_sel
        '
        Me.TBinfo_h_sel.BackColor = System.Drawing.Color.White
        Me.TBinfo_h_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_h_sel.Location = New System.Drawing.Point(328, 541)
        Me.TBinfo_h_sel.MaxLength = 10
        Me.TBinfo_h_sel.Name = "TBinfo_h_sel"
        Me.TBinfo_h_sel.ReadOnly = True
        Me.TBinfo_h_sel.Size = New System.Drawing.Size(69, 22)
        Me.TBinfo_h_sel.TabIndex = 2048
        Me.TBinfo_h_sel.TabStop = False
        Me.TBinfo_h_sel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBinfo_REND_sel
        '
        Me.LBinfo_REND_sel.BackColor = System.Drawing.Color.PaleGreen
        Me.LBinfo_REND_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_REND_sel.Location = New System.Drawing.Point(403, 541)
        Me.LBinfo_REND_sel.Name = "LBinfo_REND_sel"
        Me.LBinfo_REND_sel.Size = New System.Drawing.Size(120, 24)
        Me.LBinfo_REND_sel.TabIndex = 2052
        Me.LBinfo_REND_sel.Text = "LBinfo_REND_sel"
        Me.LBinfo_REND_sel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_REND_sel
        '
        Me.TBinfo_REND_sel.BackColor = System.Drawing.Color.White
        Me.TBinfo_REND_sel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_REND_sel.Location = New System.Drawing.Point(529, 541)
        Me.TBinfo_REND_sel.MaxLength = 10
        Me.TBinfo_REND_sel.Name = "TBinfo_REND_sel"
        Me.TBinfo_REND_sel.ReadOnly = True
        Me.TBinfo_REND_sel.Size = New System.Drawing.Size(69, 22)
        Me.TBinfo_REND_sel.TabIndex = 2049
        Me.TBinfo_REND_sel.TabStop = False
        Me.TBinfo_REND_sel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBxFixed
        '
        Me.CBxFixed.AutoSize = True
        Me.CBxFixed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBxFixed.Location = New System.Drawing.Point(622, 543)
        Me.CBxFixed.Name = "CBxFixed"
        Me.CBxFixed.Size = New System.Drawing.Size(84, 20)
        Me.CBxFixed.TabIndex = 2053
        Me.CBxFixed.Text = "CBxFixed"
        Me.CBxFixed.UseVisualStyleBackColor = True
        '
        'LBunit_t
        '
        Me.LBunit_t.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_t.Location = New System.Drawing.Point(212, 569)
        Me.LBunit_t.Name = "LBunit_t"
        Me.LBunit_t.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_t.TabIndex = 2056
        Me.LBunit_t.Text = "un"
        Me.LBunit_t.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HT
        '
        Me.LBunit_HT.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HT.Location = New System.Drawing.Point(423, 625)
        Me.LBunit_HT.Name = "LBunit_HT"
        Me.LBunit_HT.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HT.TabIndex = 2057
        Me.LBunit_HT.Text = "un"
        Me.LBunit_HT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_rwa
        '
        Me.LBunit_rwa.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_rwa.Location = New System.Drawing.Point(675, 681)
        Me.LBunit_rwa.Name = "LBunit_rwa"
        Me.LBunit_rwa.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_rwa.TabIndex = 2072
        Me.LBunit_rwa.Text = "un"
        Me.LBunit_rwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABSE
        '
        Me.LBunit_PABSE.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABSE.Location = New System.Drawing.Point(675, 625)
        Me.LBunit_PABSE.Name = "LBunit_PABSE"
        Me.LBunit_PABSE.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABSE.TabIndex = 2071
        Me.LBunit_PABSE.Text = "un"
        Me.LBunit_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABST
        '
        Me.LBunit_PABST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABST.Location = New System.Drawing.Point(675, 597)
        Me.LBunit_PABST.Name = "LBunit_PABST"
        Me.LBunit_PABST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABST.TabIndex = 2070
        Me.LBunit_PABST.Text = "un"
        Me.LBunit_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_R2
        '
        Me.LBunit_R2.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_R2.Location = New System.Drawing.Point(212, 681)
        Me.LBunit_R2.Name = "LBunit_R2"
        Me.LBunit_R2.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_R2.TabIndex = 2069
        Me.LBunit_R2.Text = "un"
        Me.LBunit_R2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_pb
        '
        Me.LBunit_pb.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_pb.Location = New System.Drawing.Point(212, 597)
        Me.LBunit_pb.Name = "LBunit_pb"
        Me.LBunit_pb.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_pb.TabIndex = 2067
        Me.LBunit_pb.Text = "un"
        Me.LBunit_pb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_Ro
        '
        Me.LBunit_Ro.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_Ro.Location = New System.Drawing.Point(212, 625)
        Me.LBunit_Ro.Name = "LBunit_Ro"
        Me.LBunit_Ro.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_Ro.TabIndex = 2066
        Me.LBunit_Ro.Text = "un"
        Me.LBunit_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_q
        '
        Me.LBunit_q.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_q.Location = New System.Drawing.Point(423, 569)
        Me.LBunit_q.Name = "LBunit_q"
        Me.LBunit_q.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_q.TabIndex = 2065
        Me.LBunit_q.Text = "un"
        Me.LBunit_q.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_VD
        '
        Me.LBunit_VD.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VD.Location = New System.Drawing.Point(675, 569)
        Me.LBunit_VD.Name = "LBunit_VD"
        Me.LBunit_VD.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VD.TabIndex = 2064
        Me.LBunit_VD.Text = "un"
        Me.LBunit_VD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_REND
        '
        Me.LBunit_REND.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_REND.Location = New System.Drawing.Point(212, 653)
        Me.LBunit_REND.Name = "LBunit_REND"
        Me.LBunit_REND.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_REND.TabIndex = 2063
        Me.LBunit_REND.Text = "un"
        Me.LBunit_REND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HTST
        '
        Me.LBunit_HTST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HTST.Location = New System.Drawing.Point(423, 653)
        Me.LBunit_HTST.Name = "LBunit_HTST"
        Me.LBunit_HTST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HTST.TabIndex = 2061
        Me.LBunit_HTST.Text = "un"
        Me.LBunit_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HSST
        '
        Me.LBunit_HSST.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HSST.Location = New System.Drawing.Point(423, 681)
        Me.LBunit_HSST.Name = "LBunit_HSST"
        Me.LBunit_HSST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HSST.TabIndex = 2060
        Me.LBunit_HSST.Text = "un"
        Me.LBunit_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_VP
        '
        Me.LBunit_VP.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VP.Location = New System.Drawing.Point(675, 653)
        Me.LBunit_VP.Name = "LBunit_VP"
        Me.LBunit_VP.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VP.TabIndex = 2059
        Me.LBunit_VP.Text = "un"
        Me.LBunit_VP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_hs
        '
        Me.LBunit_hs.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBunit_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_hs.Location = New System.Drawing.Point(423, 597)
        Me.LBunit_hs.Name = "LBunit_hs"
        Me.LBunit_hs.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_hs.TabIndex = 2058
        Me.LBunit_hs.Text = "un"
        Me.LBunit_hs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTaten
        '
        Me.BTaten.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.BTaten.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTaten.Location = New System.Drawing.Point(853, 55)
        Me.BTaten.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTaten.Name = "BTaten"
        Me.BTaten.Size = New System.Drawing.Size(147, 26)
        Me.BTaten.TabIndex = 2073
        Me.BTaten.Text = "BTaten"
        Me.BTaten.UseVisualStyleBackColor = False
        Me.BTaten.Visible = False
        '
        'LbGraph_ht
        '
        Me.LbGraph_ht.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbGraph_ht.Location = New System.Drawing.Point(0, 84)
        Me.LbGraph_ht.Name = "LbGraph_ht"
        Me.LbGraph_ht.Size = New System.Drawing.Size(32, 454)
        Me.LbGraph_ht.TabIndex = 2074
        Me.LbGraph_ht.Text = "P"
        Me.LbGraph_ht.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbGraph_hs
        '
        Me.LbGraph_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbGraph_hs.Location = New System.Drawing.Point(32, 84)
        Me.LbGraph_hs.Name = "LbGraph_hs"
        Me.LbGraph_hs.Size = New System.Drawing.Size(23, 454)
        Me.LbGraph_hs.TabIndex = 2075
        Me.LbGraph_hs.Text = "P"
        Me.LbGraph_hs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbGraph_REND
        '
        Me.LbGraph_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbGraph_REND.Location = New System.Drawing.Point(703, 84)
        Me.LbGraph_REND.Name = "LbGraph_REND"
        Me.LbGraph_REND.Size = New System.Drawing.Size(23, 454)
        Me.LbGraph_REND.TabIndex = 2076
        Me.LbGraph_REND.Text = "R"
        Me.LbGraph_REND.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbObservation
        '
        Me.TbObservation.BackColor = System.Drawing.Color.White
        Me.TbObservation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbObservation.Location = New System.Drawing.Point(154, 709)
        Me.TbObservation.MaxLength = 10
        Me.TbObservation.Multiline = True
        Me.TbObservation.Name = "TbObservation"
        Me.TbObservation.ReadOnly = True
        Me.TbObservation.Size = New System.Drawing.Size(572, 51)
        Me.TbObservation.TabIndex = 2077
        Me.TbObservation.TabStop = False
        '
        'LbObservation
        '
        Me.LbObservation.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LbObservation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbObservation.Location = New System.Drawing.Point(1, 709)
        Me.LbObservation.Name = "LbObservation"
        Me.LbObservation.Size = New System.Drawing.Size(151, 51)
        Me.LbObservation.TabIndex = 2078
        Me.LbObservation.Text = "LbObservation"
        Me.LbObservation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FRMcurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(1104, 785)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1100, 779)
        Me.Controls.Add(Me.TbObservation)
        Me.Controls.Add(Me.LbObservation)
        Me.Controls.Add(Me.LbGraph_REND)
        Me.Controls.Add(Me.LbGraph_hs)
        Me.Controls.Add(Me.LbGraph_ht)
        Me.Controls.Add(Me.BTaten)
        Me.Controls.Add(Me.LBunit_rwa)
        Me.Controls.Add(Me.LBunit_PABSE)
        Me.Controls.Add(Me.LBunit_PABST)
        Me.Controls.Add(Me.LBunit_R2)
        Me.Controls.Add(Me.LBunit_pb)
        Me.Controls.Add(Me.LBunit_Ro)
        Me.Controls.Add(Me.LBunit_q)
        Me.Controls.Add(Me.LBunit_VD)
        Me.Controls.Add(Me.LBunit_REND)
        Me.Controls.Add(Me.LBunit_HTST)
        Me.Controls.Add(Me.LBunit_HSST)
        Me.Controls.Add(Me.LBunit_VP)
        Me.Controls.Add(Me.LBunit_hs)
        Me.Controls.Add(Me.LBunit_HT)
        Me.Controls.Add(Me.LBunit_t)
        Me.Controls.Add(Me.CBxFixed)
        Me.Controls.Add(Me.LBinfo_q_sel)
        Me.Controls.Add(Me.TBinfo_q_sel)
        Me.Controls.Add(Me.LBinfo_h_sel)
        Me.Controls.Add(Me.TBinfo_h_sel)
        Me.Controls.Add(Me.LBinfo_REND_sel)
        Me.Controls.Add(Me.TBinfo_REND_sel)
        Me.Controls.Add(Me.GBNoise)
        Me.Controls.Add(Me.BTclearSerie)
        Me.Controls.Add(Me.CBprinters)
        Me.Controls.Add(Me.CurveChart)
        Me.Controls.Add(Me.Pblogo)
        Me.Controls.Add(Me.BTprint)
        Me.Controls.Add(Me.TBinfo_rwa)
        Me.Controls.Add(Me.LBinfo_t)
        Me.Controls.Add(Me.TB_R2)
        Me.Controls.Add(Me.LBinfo_rwa)
        Me.Controls.Add(Me.TBinfo_t)
        Me.Controls.Add(Me.TBinfo_VP)
        Me.Controls.Add(Me.LBinfo_pb)
        Me.Controls.Add(Me.LBrotation)
        Me.Controls.Add(Me.LBinfo_VP)
        Me.Controls.Add(Me.TBinfo_pb)
        Me.Controls.Add(Me.TBinfo_PABSE)
        Me.Controls.Add(Me.LBinfo_Ro)
        Me.Controls.Add(Me.TB_Company)
        Me.Controls.Add(Me.LBinfo_PABSE)
        Me.Controls.Add(Me.LBkgm3)
        Me.Controls.Add(Me.TBinfo_Ro)
        Me.Controls.Add(Me.TBinfo_PABST)
        Me.Controls.Add(Me.TB_Ro)
        Me.Controls.Add(Me.LBinfo_q)
        Me.Controls.Add(Me.LBdensity)
        Me.Controls.Add(Me.LBinfo_PABST)
        Me.Controls.Add(Me.TBinfo_q)
        Me.Controls.Add(Me.TB_ChartTitle)
        Me.Controls.Add(Me.TBinfo_R2)
        Me.Controls.Add(Me.LBRPM)
        Me.Controls.Add(Me.LBinfo_hs)
        Me.Controls.Add(Me.LBinfo_R2)
        Me.Controls.Add(Me.TBinfo_hs)
        Me.Controls.Add(Me.LBinfo_HSST)
        Me.Controls.Add(Me.TBinfo_REND)
        Me.Controls.Add(Me.TBinfo_HSST)
        Me.Controls.Add(Me.LBinfo_HT)
        Me.Controls.Add(Me.TBinfo_HTST)
        Me.Controls.Add(Me.LBinfo_REND)
        Me.Controls.Add(Me.LBinfo_VD)
        Me.Controls.Add(Me.TBinfo_HT)
        Me.Controls.Add(Me.LBinfo_HTST)
        Me.Controls.Add(Me.TBinfo_VD)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMcurve"
        Me.Text = "FRMcurve"
        CType(Me.Pblogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurveChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVattenuationDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVattenuationScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBattenuationScale.ResumeLayout(False)
        CType(Me.DGVsoundPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBsoundPower.ResumeLayout(False)
        Me.GBNoise.ResumeLayout(False)
        Me.GBNoise.PerformLayout()
        CType(Me.DGVmanta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
