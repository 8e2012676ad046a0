Partial Class FRMselection
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DGVresultCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DGVresultCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMselection))
        Me.BTcalculate = New System.Windows.Forms.Button()
        Me.DGVresult = New System.Windows.Forms.DataGridView()
        Me.TSprincipal = New System.Windows.Forms.ToolStrip()
        Me.TSDDBsettings = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSMappLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMreportsLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMfrmSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMfrmCurve = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMsetConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMsetDefaultColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMprgInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMlimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSSsettings = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBclearAll = New System.Windows.Forms.ToolStripButton()
        Me.TSSclearAll = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDDBproposal = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSSproposal = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDDBfunctions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSSfunctions = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDDBadministration = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSSprogress = New System.Windows.Forms.ToolStripSeparator()
        Me.TslProgress = New System.Windows.Forms.ToolStripLabel()
        Me.TSSadministration = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDDBmaintenance = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSSmaintenance = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDDBcurve = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSScurve = New System.Windows.Forms.ToolStripSeparator()
        Me.GBOperationsConditions = New System.Windows.Forms.GroupBox()
        Me.PBOperationsConditions = New System.Windows.Forms.PictureBox()
        Me.LBor = New System.Windows.Forms.Label()
        Me.TB_H = New System.Windows.Forms.TextBox()
        Me.TB_Ro = New System.Windows.Forms.TextBox()
        Me.TB_hs = New System.Windows.Forms.TextBox()
        Me.LBaltitude = New System.Windows.Forms.Label()
        Me.LB_hs = New System.Windows.Forms.Label()
        Me.LBconstantR = New System.Windows.Forms.Label()
        Me.TB_q = New System.Windows.Forms.TextBox()
        Me.TB_pb = New System.Windows.Forms.TextBox()
        Me.LB_q = New System.Windows.Forms.Label()
        Me.LBconstantRo = New System.Windows.Forms.Label()
        Me.LBpressure = New System.Windows.Forms.Label()
        Me.TB_R = New System.Windows.Forms.TextBox()
        Me.TB_t = New System.Windows.Forms.TextBox()
        Me.LBtemperature = New System.Windows.Forms.Label()
        Me.GBSelection = New System.Windows.Forms.GroupBox()
        Me.PBSelection = New System.Windows.Forms.PictureBox()
        Me.CBinverter = New System.Windows.Forms.CheckBox()
        Me.CBarrangement = New System.Windows.Forms.ComboBox()
        Me.LBarrangement = New System.Windows.Forms.Label()
        Me.CBfanType = New System.Windows.Forms.ComboBox()
        Me.LBfanType = New System.Windows.Forms.Label()
        Me.CBserieLine = New System.Windows.Forms.ComboBox()
        Me.LBserie = New System.Windows.Forms.Label()
        Me.GBHz = New System.Windows.Forms.GroupBox()
        Me.RB60 = New System.Windows.Forms.RadioButton()
        Me.RB50 = New System.Windows.Forms.RadioButton()
        Me.GBphase = New System.Windows.Forms.GroupBox()
        Me.RB3F = New System.Windows.Forms.RadioButton()
        Me.RB1F = New System.Windows.Forms.RadioButton()
        Me.GBgeneral = New System.Windows.Forms.GroupBox()
        Me.PBgeneral = New System.Windows.Forms.PictureBox()
        Me.CBmarcaMot = New System.Windows.Forms.ComboBox()
        Me.LBmarcaMot = New System.Windows.Forms.Label()
        Me.GBpoles = New System.Windows.Forms.GroupBox()
        Me.RBEC = New System.Windows.Forms.RadioButton()
        Me.RBp8 = New System.Windows.Forms.RadioButton()
        Me.RBp2 = New System.Windows.Forms.RadioButton()
        Me.RBp4 = New System.Windows.Forms.RadioButton()
        Me.RBp6 = New System.Windows.Forms.RadioButton()
        Me.CBisolamento = New System.Windows.Forms.ComboBox()
        Me.LBisolamento = New System.Windows.Forms.Label()
        Me.CBgrauProtecao = New System.Windows.Forms.ComboBox()
        Me.LBgrauProtecao = New System.Windows.Forms.Label()
        Me.CBtensao = New System.Windows.Forms.ComboBox()
        Me.LBtensao = New System.Windows.Forms.Label()
        Me.CBmotorType = New System.Windows.Forms.ComboBox()
        Me.LBmotorType = New System.Windows.Forms.Label()
        Me.BTcurve = New System.Windows.Forms.Button()
        Me.BTnoise = New System.Windows.Forms.Button()
        Me.BTrotation = New System.Windows.Forms.Button()
        Me.BTexportDLL = New System.Windows.Forms.Button()
        Me.BTedit = New System.Windows.Forms.Button()
        Me.GBactions = New System.Windows.Forms.GroupBox()
        Me.BTexportEXCEL = New System.Windows.Forms.Button()
        Me.BTexportTOTUS = New System.Windows.Forms.Button()
        Me.TBinfo_FanDesc = New System.Windows.Forms.TextBox()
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
        Me.GBinformations = New System.Windows.Forms.GroupBox()
        Me.LBunit_rwa = New System.Windows.Forms.Label()
        Me.LBunit_PABSE = New System.Windows.Forms.Label()
        Me.LBunit_PABST = New System.Windows.Forms.Label()
        Me.LBunit_R2 = New System.Windows.Forms.Label()
        Me.LBunit_t = New System.Windows.Forms.Label()
        Me.LBunit_pb = New System.Windows.Forms.Label()
        Me.LBunit_Ro = New System.Windows.Forms.Label()
        Me.LBunit_q = New System.Windows.Forms.Label()
        Me.LBunit_VD = New System.Windows.Forms.Label()
        Me.LBunit_REND = New System.Windows.Forms.Label()
        Me.LBunit_HT = New System.Windows.Forms.Label()
        Me.LBunit_HTST = New System.Windows.Forms.Label()
        Me.LBunit_HSST = New System.Windows.Forms.Label()
        Me.LBunit_VP = New System.Windows.Forms.Label()
        Me.LBunit_hs = New System.Windows.Forms.Label()
        Me.TSsize = New System.Windows.Forms.ToolStrip()
        Me.TSDDsize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.xxxxxxxxxx = New System.Windows.Forms.ToolStripButton()
        Me.RBpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TbObservation = New System.Windows.Forms.TextBox()
        Me.LbObservation = New System.Windows.Forms.Label()
        CType(Me.DGVresult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TSprincipal.SuspendLayout()
        Me.GBOperationsConditions.SuspendLayout()
        CType(Me.PBOperationsConditions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBSelection.SuspendLayout()
        CType(Me.PBSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBHz.SuspendLayout()
        Me.GBphase.SuspendLayout()
        Me.GBgeneral.SuspendLayout()
        CType(Me.PBgeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBpoles.SuspendLayout()
        Me.GBactions.SuspendLayout()
        Me.GBinformations.SuspendLayout()
        Me.TSsize.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTcalculate
        '
        Me.BTcalculate.BackColor = System.Drawing.Color.ForestGreen
        Me.BTcalculate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BTcalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTcalculate.Location = New System.Drawing.Point(1139, 28)
        Me.BTcalculate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BTcalculate.Name = "BTcalculate"
        Me.BTcalculate.Size = New System.Drawing.Size(165, 43)
        Me.BTcalculate.TabIndex = 40
        Me.BTcalculate.Tag = "0|0"
        Me.BTcalculate.Text = "BTcalculate"
        Me.BTcalculate.UseVisualStyleBackColor = False
        '
        'DGVresult
        '
        Me.DGVresult.AllowUserToAddRows = False
        Me.DGVresult.AllowUserToDeleteRows = False
        Me.DGVresult.AllowUserToResizeColumns = False
        Me.DGVresult.AllowUserToResizeRows = False
        DGVresultCellStyle1.BackColor = System.Drawing.Color.LightGray
        Me.DGVresult.AlternatingRowsDefaultCellStyle = DGVresultCellStyle1
        Me.DGVresult.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        Me.DGVresult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVresult.EnableHeadersVisualStyles = False
        Me.DGVresult.Location = New System.Drawing.Point(3, 342)
        Me.DGVresult.MultiSelect = False
        Me.DGVresult.Name = "DGVresult"
        Me.DGVresult.ReadOnly = True
        DGVresultCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DGVresultCellStyle2.BackColor = System.Drawing.SystemColors.ScrollBar
        DGVresultCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DGVresultCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DGVresultCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DGVresultCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DGVresultCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVresult.RowHeadersDefaultCellStyle = DGVresultCellStyle2
        Me.DGVresult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVresult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVresult.Size = New System.Drawing.Size(647, 330)
        Me.DGVresult.TabIndex = 70
        '
        'TSprincipal
        '
        Me.TSprincipal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSprincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSDDBsettings, Me.TSSsettings, Me.TSBclearAll, Me.TSSclearAll, Me.TSDDBproposal, Me.TSSproposal, Me.TSDDBfunctions, Me.TSSfunctions, Me.TSDDBadministration, Me.TSSprogress, Me.TslProgress, Me.TSSadministration, Me.TSDDBmaintenance, Me.TSSmaintenance, Me.TSDDBcurve, Me.TSScurve})
        Me.TSprincipal.Location = New System.Drawing.Point(0, 0)
        Me.TSprincipal.Name = "TSprincipal"
        Me.TSprincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.TSprincipal.Size = New System.Drawing.Size(1324, 25)
        Me.TSprincipal.TabIndex = 2000
        Me.TSprincipal.Text = "TSprincipal"
        '
        'TSDDBsettings
        '
        Me.TSDDBsettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TSDDBsettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBsettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMappLanguage, Me.TSMreportsLanguage, Me.ToolStripSeparator1, Me.TSMfrmSelection, Me.TSMfrmCurve, Me.ToolStripSeparator2, Me.TSMsetConnection, Me.ToolStripSeparator3, Me.TSMsetDefaultColor, Me.ToolStripSeparator5, Me.TSMprgInfo, Me.ToolStripSeparator6, Me.TSMlimit})
        Me.TSDDBsettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBsettings.Name = "TSDDBsettings"
        Me.TSDDBsettings.Size = New System.Drawing.Size(110, 22)
        Me.TSDDBsettings.Text = "TSDDBsettings"
        '
        'TSMappLanguage
        '
        Me.TSMappLanguage.Name = "TSMappLanguage"
        Me.TSMappLanguage.Size = New System.Drawing.Size(199, 22)
        Me.TSMappLanguage.Tag = "APP"
        Me.TSMappLanguage.Text = "TSMappLanguage"
        '
        'TSMreportsLanguage
        '
        Me.TSMreportsLanguage.Name = "TSMreportsLanguage"
        Me.TSMreportsLanguage.Size = New System.Drawing.Size(199, 22)
        Me.TSMreportsLanguage.Tag = "REP"
        Me.TSMreportsLanguage.Text = "TSMreportsLanguage"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(196, 6)
        '
        'TSMfrmSelection
        '
        Me.TSMfrmSelection.Name = "TSMfrmSelection"
        Me.TSMfrmSelection.Size = New System.Drawing.Size(199, 22)
        Me.TSMfrmSelection.Tag = "FRMselection"
        Me.TSMfrmSelection.Text = "TSMfrmSelection"
        '
        'TSMfrmCurve
        '
        Me.TSMfrmCurve.Name = "TSMfrmCurve"
        Me.TSMfrmCurve.Size = New System.Drawing.Size(199, 22)
        Me.TSMfrmCurve.Tag = "FRMcurve"
        Me.TSMfrmCurve.Text = "TSMfrmCurve"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'TSMsetConnection
        '
        Me.TSMsetConnection.Name = "TSMsetConnection"
        Me.TSMsetConnection.Size = New System.Drawing.Size(199, 22)
        Me.TSMsetConnection.Text = "TSMsetConnection"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(196, 6)
        '
        'TSMsetDefaultColor
        '
        Me.TSMsetDefaultColor.Name = "TSMsetDefaultColor"
        Me.TSMsetDefaultColor.Size = New System.Drawing.Size(199, 22)
        Me.TSMsetDefaultColor.Text = "TSMsetDefaultColor"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(196, 6)
        '
        'TSMprgInfo
        '
        Me.TSMprgInfo.Name = "TSMprgInfo"
        Me.TSMprgInfo.Size = New System.Drawing.Size(199, 22)
        Me.TSMprgInfo.Text = "TSMprgInfo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(196, 6)
        '
        'TSMlimit
        '
        Me.TSMlimit.Name = "TSMlimit"
        Me.TSMlimit.Size = New System.Drawing.Size(199, 22)
        Me.TSMlimit.Text = "TSMlimit"
        '
        'TSSsettings
        '
        Me.TSSsettings.Name = "TSSsettings"
        Me.TSSsettings.Size = New System.Drawing.Size(6, 25)
        '
        'TSBclearAll
        '
        Me.TSBclearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSBclearAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBclearAll.Image = CType(resources.GetObject("TSBclearAll.Image"), System.Drawing.Image)
        Me.TSBclearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBclearAll.Name = "TSBclearAll"
        Me.TSBclearAll.Size = New System.Drawing.Size(80, 22)
        Me.TSBclearAll.Text = "TSBclearAll"
        '
        'TSSclearAll
        '
        Me.TSSclearAll.Name = "TSSclearAll"
        Me.TSSclearAll.Size = New System.Drawing.Size(6, 25)
        '
        'TSDDBproposal
        '
        Me.TSDDBproposal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSDDBproposal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBproposal.Image = CType(resources.GetObject("TSDDBproposal.Image"), System.Drawing.Image)
        Me.TSDDBproposal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBproposal.Name = "TSDDBproposal"
        Me.TSDDBproposal.Size = New System.Drawing.Size(113, 22)
        Me.TSDDBproposal.Text = "TSDDBproposal"
        Me.TSDDBproposal.Visible = False
        '
        'TSSproposal
        '
        Me.TSSproposal.Name = "TSSproposal"
        Me.TSSproposal.Size = New System.Drawing.Size(6, 25)
        Me.TSSproposal.Visible = False
        '
        'TSDDBfunctions
        '
        Me.TSDDBfunctions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSDDBfunctions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBfunctions.Image = CType(resources.GetObject("TSDDBfunctions.Image"), System.Drawing.Image)
        Me.TSDDBfunctions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBfunctions.Name = "TSDDBfunctions"
        Me.TSDDBfunctions.Size = New System.Drawing.Size(116, 22)
        Me.TSDDBfunctions.Text = "TSDDBfunctions"
        Me.TSDDBfunctions.Visible = False
        '
        'TSSfunctions
        '
        Me.TSSfunctions.Name = "TSSfunctions"
        Me.TSSfunctions.Size = New System.Drawing.Size(6, 25)
        Me.TSSfunctions.Visible = False
        '
        'TSDDBadministration
        '
        Me.TSDDBadministration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSDDBadministration.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBadministration.Image = CType(resources.GetObject("TSDDBadministration.Image"), System.Drawing.Image)
        Me.TSDDBadministration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBadministration.Name = "TSDDBadministration"
        Me.TSDDBadministration.Size = New System.Drawing.Size(145, 22)
        Me.TSDDBadministration.Text = "TSDDBadministration"
        Me.TSDDBadministration.Visible = False
        '
        'TSSprogress
        '
        Me.TSSprogress.Name = "TSSprogress"
        Me.TSSprogress.Size = New System.Drawing.Size(6, 25)
        Me.TSSprogress.Visible = False
        '
        'TslProgress
        '
        Me.TslProgress.ActiveLinkColor = System.Drawing.Color.White
        Me.TslProgress.AutoSize = False
        Me.TslProgress.Name = "TslProgress"
        Me.TslProgress.Size = New System.Drawing.Size(60, 22)
        Me.TslProgress.Tag = "0"
        Me.TslProgress.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.TslProgress.Visible = False
        '
        'TSSadministration
        '
        Me.TSSadministration.Name = "TSSadministration"
        Me.TSSadministration.Size = New System.Drawing.Size(6, 25)
        Me.TSSadministration.Visible = False
        '
        'TSDDBmaintenance
        '
        Me.TSDDBmaintenance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSDDBmaintenance.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBmaintenance.Image = CType(resources.GetObject("TSDDBmaintenance.Image"), System.Drawing.Image)
        Me.TSDDBmaintenance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBmaintenance.Name = "TSDDBmaintenance"
        Me.TSDDBmaintenance.Size = New System.Drawing.Size(138, 22)
        Me.TSDDBmaintenance.Tag = "0"
        Me.TSDDBmaintenance.Text = "TSDDBmaintenance"
        Me.TSDDBmaintenance.Visible = False
        '
        'TSSmaintenance
        '
        Me.TSSmaintenance.Name = "TSSmaintenance"
        Me.TSSmaintenance.Size = New System.Drawing.Size(6, 25)
        Me.TSSmaintenance.Visible = False
        '
        'TSDDBcurve
        '
        Me.TSDDBcurve.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSDDBcurve.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDBcurve.Image = CType(resources.GetObject("TSDDBcurve.Image"), System.Drawing.Image)
        Me.TSDDBcurve.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDBcurve.Name = "TSDDBcurve"
        Me.TSDDBcurve.Size = New System.Drawing.Size(94, 22)
        Me.TSDDBcurve.Text = "TSDDBcurve"
        Me.TSDDBcurve.Visible = False
        '
        'TSScurve
        '
        Me.TSScurve.Name = "TSScurve"
        Me.TSScurve.Size = New System.Drawing.Size(6, 25)
        Me.TSScurve.Visible = False
        '
        'GBOperationsConditions
        '
        Me.GBOperationsConditions.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBOperationsConditions.Controls.Add(Me.PBOperationsConditions)
        Me.GBOperationsConditions.Controls.Add(Me.LBor)
        Me.GBOperationsConditions.Controls.Add(Me.TB_H)
        Me.GBOperationsConditions.Controls.Add(Me.TB_Ro)
        Me.GBOperationsConditions.Controls.Add(Me.TB_hs)
        Me.GBOperationsConditions.Controls.Add(Me.LBaltitude)
        Me.GBOperationsConditions.Controls.Add(Me.LB_hs)
        Me.GBOperationsConditions.Controls.Add(Me.LBconstantR)
        Me.GBOperationsConditions.Controls.Add(Me.TB_q)
        Me.GBOperationsConditions.Controls.Add(Me.TB_pb)
        Me.GBOperationsConditions.Controls.Add(Me.LB_q)
        Me.GBOperationsConditions.Controls.Add(Me.LBconstantRo)
        Me.GBOperationsConditions.Controls.Add(Me.LBpressure)
        Me.GBOperationsConditions.Controls.Add(Me.TB_R)
        Me.GBOperationsConditions.Controls.Add(Me.TB_t)
        Me.GBOperationsConditions.Controls.Add(Me.LBtemperature)
        Me.GBOperationsConditions.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBOperationsConditions.Location = New System.Drawing.Point(3, 28)
        Me.GBOperationsConditions.Name = "GBOperationsConditions"
        Me.GBOperationsConditions.Size = New System.Drawing.Size(296, 254)
        Me.GBOperationsConditions.TabIndex = 10
        Me.GBOperationsConditions.TabStop = False
        Me.GBOperationsConditions.Text = "GBOperationsConditions"
        '
        'PBOperationsConditions
        '
        Me.PBOperationsConditions.BackgroundImage = My.Resources.Resources.SPlogo1
        Me.PBOperationsConditions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBOperationsConditions.InitialImage = Nothing
        Me.PBOperationsConditions.Location = New System.Drawing.Point(0, 0)
        Me.PBOperationsConditions.Name = "PBOperationsConditions"
        Me.PBOperationsConditions.Size = New System.Drawing.Size(30, 30)
        Me.PBOperationsConditions.TabIndex = 330
        Me.PBOperationsConditions.TabStop = False
        '
        'LBor
        '
        Me.LBor.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBor.Location = New System.Drawing.Point(12, 137)
        Me.LBor.Name = "LBor"
        Me.LBor.Size = New System.Drawing.Size(119, 24)
        Me.LBor.TabIndex = 447
        Me.LBor.Text = "LBor"
        Me.LBor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_H
        '
        Me.TB_H.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_H.Location = New System.Drawing.Point(223, 82)
        Me.TB_H.MaxLength = 5
        Me.TB_H.Name = "TB_H"
        Me.TB_H.Size = New System.Drawing.Size(68, 22)
        Me.TB_H.TabIndex = 25
        Me.TB_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ro
        '
        Me.TB_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ro.Location = New System.Drawing.Point(137, 166)
        Me.TB_Ro.MaxLength = 10
        Me.TB_Ro.Name = "TB_Ro"
        Me.TB_Ro.Size = New System.Drawing.Size(154, 22)
        Me.TB_Ro.TabIndex = 35
        Me.TB_Ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_hs
        '
        Me.TB_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_hs.Location = New System.Drawing.Point(223, 222)
        Me.TB_hs.MaxLength = 10
        Me.TB_hs.Name = "TB_hs"
        Me.TB_hs.Size = New System.Drawing.Size(68, 22)
        Me.TB_hs.TabIndex = 45
        Me.TB_hs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBaltitude
        '
        Me.LBaltitude.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBaltitude.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBaltitude.Location = New System.Drawing.Point(9, 81)
        Me.LBaltitude.Name = "LBaltitude"
        Me.LBaltitude.Size = New System.Drawing.Size(208, 24)
        Me.LBaltitude.TabIndex = 123
        Me.LBaltitude.Text = "LBaltitude"
        Me.LBaltitude.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_hs
        '
        Me.LB_hs.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LB_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_hs.Location = New System.Drawing.Point(9, 221)
        Me.LB_hs.Name = "LB_hs"
        Me.LB_hs.Size = New System.Drawing.Size(208, 24)
        Me.LB_hs.TabIndex = 117
        Me.LB_hs.Text = "LB_hs"
        Me.LB_hs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBconstantR
        '
        Me.LBconstantR.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBconstantR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBconstantR.Location = New System.Drawing.Point(12, 109)
        Me.LBconstantR.Name = "LBconstantR"
        Me.LBconstantR.Size = New System.Drawing.Size(119, 24)
        Me.LBconstantR.TabIndex = 111
        Me.LBconstantR.Text = "LBconstantR"
        Me.LBconstantR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_q
        '
        Me.TB_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q.Location = New System.Drawing.Point(223, 194)
        Me.TB_q.MaxLength = 10
        Me.TB_q.Name = "TB_q"
        Me.TB_q.Size = New System.Drawing.Size(68, 22)
        Me.TB_q.TabIndex = 40
        Me.TB_q.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_pb
        '
        Me.TB_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_pb.Location = New System.Drawing.Point(223, 54)
        Me.TB_pb.MaxLength = 6
        Me.TB_pb.Name = "TB_pb"
        Me.TB_pb.Size = New System.Drawing.Size(68, 22)
        Me.TB_pb.TabIndex = 20
        Me.TB_pb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LB_q
        '
        Me.LB_q.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LB_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_q.Location = New System.Drawing.Point(9, 193)
        Me.LB_q.Name = "LB_q"
        Me.LB_q.Size = New System.Drawing.Size(208, 24)
        Me.LB_q.TabIndex = 115
        Me.LB_q.Text = "LB_q"
        Me.LB_q.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBconstantRo
        '
        Me.LBconstantRo.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBconstantRo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBconstantRo.Location = New System.Drawing.Point(12, 165)
        Me.LBconstantRo.Name = "LBconstantRo"
        Me.LBconstantRo.Size = New System.Drawing.Size(119, 24)
        Me.LBconstantRo.TabIndex = 446
        Me.LBconstantRo.Text = "LBconstantRo"
        Me.LBconstantRo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBpressure
        '
        Me.LBpressure.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBpressure.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBpressure.Location = New System.Drawing.Point(9, 53)
        Me.LBpressure.Name = "LBpressure"
        Me.LBpressure.Size = New System.Drawing.Size(208, 24)
        Me.LBpressure.TabIndex = 117
        Me.LBpressure.Text = "LBpressure"
        Me.LBpressure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_R
        '
        Me.TB_R.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_R.Location = New System.Drawing.Point(137, 110)
        Me.TB_R.MaxLength = 10
        Me.TB_R.Name = "TB_R"
        Me.TB_R.Size = New System.Drawing.Size(154, 22)
        Me.TB_R.TabIndex = 30
        Me.TB_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_t
        '
        Me.TB_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_t.Location = New System.Drawing.Point(223, 26)
        Me.TB_t.MaxLength = 6
        Me.TB_t.Name = "TB_t"
        Me.TB_t.Size = New System.Drawing.Size(68, 22)
        Me.TB_t.TabIndex = 15
        Me.TB_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBtemperature
        '
        Me.LBtemperature.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBtemperature.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBtemperature.Location = New System.Drawing.Point(9, 25)
        Me.LBtemperature.Name = "LBtemperature"
        Me.LBtemperature.Size = New System.Drawing.Size(208, 24)
        Me.LBtemperature.TabIndex = 115
        Me.LBtemperature.Text = "LBtemperature"
        Me.LBtemperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBSelection
        '
        Me.GBSelection.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBSelection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GBSelection.Controls.Add(Me.PBSelection)
        Me.GBSelection.Controls.Add(Me.CBinverter)
        Me.GBSelection.Controls.Add(Me.CBarrangement)
        Me.GBSelection.Controls.Add(Me.LBarrangement)
        Me.GBSelection.Controls.Add(Me.CBfanType)
        Me.GBSelection.Controls.Add(Me.LBfanType)
        Me.GBSelection.Controls.Add(Me.CBserieLine)
        Me.GBSelection.Controls.Add(Me.LBserie)
        Me.GBSelection.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSelection.Location = New System.Drawing.Point(305, 28)
        Me.GBSelection.Name = "GBSelection"
        Me.GBSelection.Size = New System.Drawing.Size(335, 254)
        Me.GBSelection.TabIndex = 20
        Me.GBSelection.TabStop = False
        Me.GBSelection.Text = "GBSelection"
        '
        'PBSelection
        '
        Me.PBSelection.BackgroundImage = My.Resources.Resources.SPlogo1
        Me.PBSelection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBSelection.InitialImage = Nothing
        Me.PBSelection.Location = New System.Drawing.Point(0, 0)
        Me.PBSelection.Name = "PBSelection"
        Me.PBSelection.Size = New System.Drawing.Size(30, 30)
        Me.PBSelection.TabIndex = 329
        Me.PBSelection.TabStop = False
        '
        'CBinverter
        '
        Me.CBinverter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBinverter.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBinverter.Location = New System.Drawing.Point(6, 221)
        Me.CBinverter.Name = "CBinverter"
        Me.CBinverter.Size = New System.Drawing.Size(323, 24)
        Me.CBinverter.TabIndex = 40
        Me.CBinverter.Text = "CBinverter"
        Me.CBinverter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBinverter.UseVisualStyleBackColor = True
        Me.CBinverter.Visible = False
        '
        'CBarrangement
        '
        Me.CBarrangement.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBarrangement.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBarrangement.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBarrangement.FormattingEnabled = True
        Me.CBarrangement.Location = New System.Drawing.Point(223, 138)
        Me.CBarrangement.Name = "CBarrangement"
        Me.CBarrangement.Size = New System.Drawing.Size(106, 24)
        Me.CBarrangement.TabIndex = 30
        '
        'LBarrangement
        '
        Me.LBarrangement.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBarrangement.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBarrangement.Location = New System.Drawing.Point(12, 138)
        Me.LBarrangement.Name = "LBarrangement"
        Me.LBarrangement.Size = New System.Drawing.Size(205, 24)
        Me.LBarrangement.TabIndex = 328
        Me.LBarrangement.Text = "LBarrangement"
        Me.LBarrangement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBfanType
        '
        Me.CBfanType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CBfanType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBfanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBfanType.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBfanType.FormattingEnabled = True
        Me.CBfanType.Location = New System.Drawing.Point(6, 53)
        Me.CBfanType.Name = "CBfanType"
        Me.CBfanType.Size = New System.Drawing.Size(323, 24)
        Me.CBfanType.TabIndex = 10
        '
        'LBfanType
        '
        Me.LBfanType.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBfanType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBfanType.Location = New System.Drawing.Point(6, 25)
        Me.LBfanType.Name = "LBfanType"
        Me.LBfanType.Size = New System.Drawing.Size(323, 24)
        Me.LBfanType.TabIndex = 321
        Me.LBfanType.Text = "LBfanType"
        Me.LBfanType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBserieLine
        '
        Me.CBserieLine.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBserieLine.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBserieLine.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBserieLine.FormattingEnabled = True
        Me.CBserieLine.Location = New System.Drawing.Point(223, 110)
        Me.CBserieLine.Name = "CBserieLine"
        Me.CBserieLine.Size = New System.Drawing.Size(106, 24)
        Me.CBserieLine.TabIndex = 20
        '
        'LBserie
        '
        Me.LBserie.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBserie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBserie.Location = New System.Drawing.Point(12, 110)
        Me.LBserie.Name = "LBserie"
        Me.LBserie.Size = New System.Drawing.Size(205, 24)
        Me.LBserie.TabIndex = 123
        Me.LBserie.Text = "LBserie"
        Me.LBserie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBHz
        '
        Me.GBHz.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBHz.Controls.Add(Me.RB60)
        Me.GBHz.Controls.Add(Me.RB50)
        Me.GBHz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBHz.Location = New System.Drawing.Point(173, 109)
        Me.GBHz.Name = "GBHz"
        Me.GBHz.Size = New System.Drawing.Size(160, 53)
        Me.GBHz.TabIndex = 60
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
        'GBphase
        '
        Me.GBphase.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBphase.Controls.Add(Me.RB3F)
        Me.GBphase.Controls.Add(Me.RB1F)
        Me.GBphase.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBphase.Location = New System.Drawing.Point(6, 109)
        Me.GBphase.Name = "GBphase"
        Me.GBphase.Size = New System.Drawing.Size(160, 53)
        Me.GBphase.TabIndex = 50
        Me.GBphase.TabStop = False
        Me.GBphase.Text = "GBphase"
        '
        'RB3F
        '
        Me.RB3F.AutoSize = True
        Me.RB3F.Checked = True
        Me.RB3F.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RB3F.Location = New System.Drawing.Point(94, 29)
        Me.RB3F.Name = "RB3F"
        Me.RB3F.Size = New System.Drawing.Size(59, 20)
        Me.RB3F.TabIndex = 20
        Me.RB3F.TabStop = True
        Me.RB3F.Tag = "3"
        Me.RB3F.Text = "RB3F"
        Me.RB3F.UseVisualStyleBackColor = True
        '
        'RB1F
        '
        Me.RB1F.AutoSize = True
        Me.RB1F.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RB1F.Location = New System.Drawing.Point(9, 29)
        Me.RB1F.Name = "RB1F"
        Me.RB1F.Size = New System.Drawing.Size(59, 20)
        Me.RB1F.TabIndex = 10
        Me.RB1F.Tag = "1"
        Me.RB1F.Text = "RB1F"
        Me.RB1F.UseVisualStyleBackColor = True
        '
        'GBgeneral
        '
        Me.GBgeneral.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBgeneral.Controls.Add(Me.PBgeneral)
        Me.GBgeneral.Controls.Add(Me.CBmarcaMot)
        Me.GBgeneral.Controls.Add(Me.LBmarcaMot)
        Me.GBgeneral.Controls.Add(Me.GBpoles)
        Me.GBgeneral.Controls.Add(Me.CBisolamento)
        Me.GBgeneral.Controls.Add(Me.LBisolamento)
        Me.GBgeneral.Controls.Add(Me.CBgrauProtecao)
        Me.GBgeneral.Controls.Add(Me.LBgrauProtecao)
        Me.GBgeneral.Controls.Add(Me.CBtensao)
        Me.GBgeneral.Controls.Add(Me.GBphase)
        Me.GBgeneral.Controls.Add(Me.GBHz)
        Me.GBgeneral.Controls.Add(Me.LBtensao)
        Me.GBgeneral.Controls.Add(Me.CBmotorType)
        Me.GBgeneral.Controls.Add(Me.LBmotorType)
        Me.GBgeneral.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBgeneral.Location = New System.Drawing.Point(646, 28)
        Me.GBgeneral.Name = "GBgeneral"
        Me.GBgeneral.Size = New System.Drawing.Size(487, 254)
        Me.GBgeneral.TabIndex = 30
        Me.GBgeneral.TabStop = False
        Me.GBgeneral.Text = "GBgeneral"
        '
        'PBgeneral
        '
        Me.PBgeneral.BackgroundImage = My.Resources.Resources.SPlogo1
        Me.PBgeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBgeneral.InitialImage = Nothing
        Me.PBgeneral.Location = New System.Drawing.Point(0, 0)
        Me.PBgeneral.Name = "PBgeneral"
        Me.PBgeneral.Size = New System.Drawing.Size(30, 30)
        Me.PBgeneral.TabIndex = 448
        Me.PBgeneral.TabStop = False
        '
        'CBmarcaMot
        '
        Me.CBmarcaMot.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBmarcaMot.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBmarcaMot.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBmarcaMot.FormattingEnabled = True
        Me.CBmarcaMot.Location = New System.Drawing.Point(178, 221)
        Me.CBmarcaMot.Name = "CBmarcaMot"
        Me.CBmarcaMot.Size = New System.Drawing.Size(155, 24)
        Me.CBmarcaMot.TabIndex = 80
        '
        'LBmarcaMot
        '
        Me.LBmarcaMot.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBmarcaMot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBmarcaMot.Location = New System.Drawing.Point(6, 221)
        Me.LBmarcaMot.Name = "LBmarcaMot"
        Me.LBmarcaMot.Size = New System.Drawing.Size(166, 24)
        Me.LBmarcaMot.TabIndex = 721
        Me.LBmarcaMot.Text = "LBmarcaMot"
        Me.LBmarcaMot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBpoles
        '
        Me.GBpoles.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBpoles.Controls.Add(Me.RBEC)
        Me.GBpoles.Controls.Add(Me.RBp8)
        Me.GBpoles.Controls.Add(Me.RBp2)
        Me.GBpoles.Controls.Add(Me.RBp4)
        Me.GBpoles.Controls.Add(Me.RBp6)
        Me.GBpoles.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBpoles.Location = New System.Drawing.Point(6, 165)
        Me.GBpoles.Name = "GBpoles"
        Me.GBpoles.Size = New System.Drawing.Size(476, 53)
        Me.GBpoles.TabIndex = 70
        Me.GBpoles.TabStop = False
        Me.GBpoles.Text = "GBpoles"
        '
        'RBEC
        '
        Me.RBEC.AutoSize = True
        Me.RBEC.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RBEC.Location = New System.Drawing.Point(252, 29)
        Me.RBEC.Name = "RBEC"
        Me.RBEC.Size = New System.Drawing.Size(62, 20)
        Me.RBEC.TabIndex = 41
        Me.RBEC.Tag = "EC"
        Me.RBEC.Text = "RBEC"
        Me.RBEC.UseVisualStyleBackColor = True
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
        'CBisolamento
        '
        Me.CBisolamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBisolamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBisolamento.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBisolamento.FormattingEnabled = True
        Me.CBisolamento.Location = New System.Drawing.Point(436, 81)
        Me.CBisolamento.Name = "CBisolamento"
        Me.CBisolamento.Size = New System.Drawing.Size(46, 24)
        Me.CBisolamento.TabIndex = 40
        '
        'LBisolamento
        '
        Me.LBisolamento.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBisolamento.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBisolamento.Location = New System.Drawing.Point(339, 81)
        Me.LBisolamento.Name = "LBisolamento"
        Me.LBisolamento.Size = New System.Drawing.Size(91, 24)
        Me.LBisolamento.TabIndex = 710
        Me.LBisolamento.Text = "LBisolamento"
        Me.LBisolamento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBgrauProtecao
        '
        Me.CBgrauProtecao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBgrauProtecao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBgrauProtecao.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBgrauProtecao.FormattingEnabled = True
        Me.CBgrauProtecao.Location = New System.Drawing.Point(178, 81)
        Me.CBgrauProtecao.Name = "CBgrauProtecao"
        Me.CBgrauProtecao.Size = New System.Drawing.Size(155, 24)
        Me.CBgrauProtecao.TabIndex = 30
        '
        'LBgrauProtecao
        '
        Me.LBgrauProtecao.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBgrauProtecao.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBgrauProtecao.Location = New System.Drawing.Point(6, 81)
        Me.LBgrauProtecao.Name = "LBgrauProtecao"
        Me.LBgrauProtecao.Size = New System.Drawing.Size(166, 24)
        Me.LBgrauProtecao.TabIndex = 708
        Me.LBgrauProtecao.Text = "LBgrauProtecao"
        Me.LBgrauProtecao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBtensao
        '
        Me.CBtensao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBtensao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBtensao.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBtensao.FormattingEnabled = True
        Me.CBtensao.Location = New System.Drawing.Point(178, 53)
        Me.CBtensao.Name = "CBtensao"
        Me.CBtensao.Size = New System.Drawing.Size(155, 24)
        Me.CBtensao.TabIndex = 20
        '
        'LBtensao
        '
        Me.LBtensao.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBtensao.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBtensao.Location = New System.Drawing.Point(6, 53)
        Me.LBtensao.Name = "LBtensao"
        Me.LBtensao.Size = New System.Drawing.Size(166, 24)
        Me.LBtensao.TabIndex = 706
        Me.LBtensao.Text = "LBtensao"
        Me.LBtensao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBmotorType
        '
        Me.CBmotorType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBmotorType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBmotorType.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBmotorType.FormattingEnabled = True
        Me.CBmotorType.Location = New System.Drawing.Point(178, 25)
        Me.CBmotorType.Name = "CBmotorType"
        Me.CBmotorType.Size = New System.Drawing.Size(155, 24)
        Me.CBmotorType.TabIndex = 10
        '
        'LBmotorType
        '
        Me.LBmotorType.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBmotorType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBmotorType.Location = New System.Drawing.Point(6, 25)
        Me.LBmotorType.Name = "LBmotorType"
        Me.LBmotorType.Size = New System.Drawing.Size(166, 24)
        Me.LBmotorType.TabIndex = 123
        Me.LBmotorType.Text = "LBmotorType"
        Me.LBmotorType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BTcurve
        '
        Me.BTcurve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTcurve.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTcurve.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTcurve.Location = New System.Drawing.Point(7, 22)
        Me.BTcurve.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTcurve.Name = "BTcurve"
        Me.BTcurve.Size = New System.Drawing.Size(152, 26)
        Me.BTcurve.TabIndex = 10
        Me.BTcurve.Text = "BTcurve"
        Me.BTcurve.UseVisualStyleBackColor = False
        '
        'BTnoise
        '
        Me.BTnoise.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTnoise.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTnoise.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTnoise.Location = New System.Drawing.Point(7, 49)
        Me.BTnoise.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTnoise.Name = "BTnoise"
        Me.BTnoise.Size = New System.Drawing.Size(152, 26)
        Me.BTnoise.TabIndex = 20
        Me.BTnoise.Text = "BTnoise"
        Me.BTnoise.UseVisualStyleBackColor = False
        '
        'BTrotation
        '
        Me.BTrotation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTrotation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BTrotation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTrotation.Location = New System.Drawing.Point(7, 76)
        Me.BTrotation.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTrotation.Name = "BTrotation"
        Me.BTrotation.Size = New System.Drawing.Size(152, 26)
        Me.BTrotation.TabIndex = 30
        Me.BTrotation.Tag = "0|0"
        Me.BTrotation.Text = "BTrotation"
        Me.BTrotation.UseVisualStyleBackColor = False
        '
        'BTexportDLL
        '
        Me.BTexportDLL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTexportDLL.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTexportDLL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTexportDLL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexportDLL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexportDLL.Location = New System.Drawing.Point(7, 182)
        Me.BTexportDLL.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTexportDLL.Name = "BTexportDLL"
        Me.BTexportDLL.Size = New System.Drawing.Size(152, 26)
        Me.BTexportDLL.TabIndex = 60
        Me.BTexportDLL.Text = "BTexportDLL"
        Me.BTexportDLL.UseVisualStyleBackColor = False
        Me.BTexportDLL.Visible = False
        '
        'BTedit
        '
        Me.BTedit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTedit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTedit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTedit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTedit.Location = New System.Drawing.Point(7, 111)
        Me.BTedit.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTedit.Name = "BTedit"
        Me.BTedit.Size = New System.Drawing.Size(152, 26)
        Me.BTedit.TabIndex = 40
        Me.BTedit.Text = "BTedit"
        Me.BTedit.UseVisualStyleBackColor = False
        Me.BTedit.Visible = False
        '
        'GBactions
        '
        Me.GBactions.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBactions.Controls.Add(Me.BTexportEXCEL)
        Me.GBactions.Controls.Add(Me.BTexportTOTUS)
        Me.GBactions.Controls.Add(Me.BTcurve)
        Me.GBactions.Controls.Add(Me.BTexportDLL)
        Me.GBactions.Controls.Add(Me.BTnoise)
        Me.GBactions.Controls.Add(Me.BTedit)
        Me.GBactions.Controls.Add(Me.BTrotation)
        Me.GBactions.Enabled = False
        Me.GBactions.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.GBactions.Location = New System.Drawing.Point(1139, 74)
        Me.GBactions.Name = "GBactions"
        Me.GBactions.Size = New System.Drawing.Size(165, 237)
        Me.GBactions.TabIndex = 50
        Me.GBactions.TabStop = False
        Me.GBactions.Text = "GBactions"
        '
        'BTexportEXCEL
        '
        Me.BTexportEXCEL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTexportEXCEL.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTexportEXCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexportEXCEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexportEXCEL.Location = New System.Drawing.Point(7, 155)
        Me.BTexportEXCEL.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.BTexportEXCEL.Name = "BTexportEXCEL"
        Me.BTexportEXCEL.Size = New System.Drawing.Size(152, 26)
        Me.BTexportEXCEL.TabIndex = 50
        Me.BTexportEXCEL.Text = "BTexportEXCEL"
        Me.BTexportEXCEL.UseVisualStyleBackColor = False
        '
        'BTexportTOTUS
        '
        Me.BTexportTOTUS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTexportTOTUS.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTexportTOTUS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTexportTOTUS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTexportTOTUS.Location = New System.Drawing.Point(7, 209)
        Me.BTexportTOTUS.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BTexportTOTUS.Name = "BTexportTOTUS"
        Me.BTexportTOTUS.Size = New System.Drawing.Size(152, 26)
        Me.BTexportTOTUS.TabIndex = 70
        Me.BTexportTOTUS.Text = "BTexportTOTUS"
        Me.BTexportTOTUS.UseVisualStyleBackColor = False
        Me.BTexportTOTUS.Visible = False
        '
        'TBinfo_FanDesc
        '
        Me.TBinfo_FanDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_FanDesc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_FanDesc.Location = New System.Drawing.Point(11, 28)
        Me.TBinfo_FanDesc.MaxLength = 10
        Me.TBinfo_FanDesc.Name = "TBinfo_FanDesc"
        Me.TBinfo_FanDesc.ReadOnly = True
        Me.TBinfo_FanDesc.Size = New System.Drawing.Size(257, 22)
        Me.TBinfo_FanDesc.TabIndex = 900
        Me.TBinfo_FanDesc.TabStop = False
        Me.TBinfo_FanDesc.Tag = ""
        Me.TBinfo_FanDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBinfo_t
        '
        Me.LBinfo_t.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_t.Location = New System.Drawing.Point(11, 55)
        Me.LBinfo_t.Name = "LBinfo_t"
        Me.LBinfo_t.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_t.TabIndex = 2001
        Me.LBinfo_t.Text = "LBinfo_t"
        Me.LBinfo_t.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_pb
        '
        Me.TBinfo_pb.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_pb.Location = New System.Drawing.Point(212, 84)
        Me.TBinfo_pb.MaxLength = 10
        Me.TBinfo_pb.Name = "TBinfo_pb"
        Me.TBinfo_pb.ReadOnly = True
        Me.TBinfo_pb.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_pb.TabIndex = 910
        Me.TBinfo_pb.TabStop = False
        Me.TBinfo_pb.Tag = ""
        Me.TBinfo_pb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_pb
        '
        Me.LBinfo_pb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_pb.Location = New System.Drawing.Point(11, 83)
        Me.LBinfo_pb.Name = "LBinfo_pb"
        Me.LBinfo_pb.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_pb.TabIndex = 2003
        Me.LBinfo_pb.Text = "LBinfo_pb"
        Me.LBinfo_pb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_Ro
        '
        Me.TBinfo_Ro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_Ro.Location = New System.Drawing.Point(212, 112)
        Me.TBinfo_Ro.MaxLength = 10
        Me.TBinfo_Ro.Name = "TBinfo_Ro"
        Me.TBinfo_Ro.ReadOnly = True
        Me.TBinfo_Ro.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_Ro.TabIndex = 915
        Me.TBinfo_Ro.TabStop = False
        Me.TBinfo_Ro.Tag = ""
        Me.TBinfo_Ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_Ro
        '
        Me.LBinfo_Ro.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_Ro.Location = New System.Drawing.Point(11, 111)
        Me.LBinfo_Ro.Name = "LBinfo_Ro"
        Me.LBinfo_Ro.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_Ro.TabIndex = 2005
        Me.LBinfo_Ro.Text = "LBinfo_Ro"
        Me.LBinfo_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_q
        '
        Me.TBinfo_q.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_q.Location = New System.Drawing.Point(212, 140)
        Me.TBinfo_q.MaxLength = 10
        Me.TBinfo_q.Name = "TBinfo_q"
        Me.TBinfo_q.ReadOnly = True
        Me.TBinfo_q.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_q.TabIndex = 920
        Me.TBinfo_q.TabStop = False
        Me.TBinfo_q.Tag = ""
        Me.TBinfo_q.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_q
        '
        Me.LBinfo_q.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_q.Location = New System.Drawing.Point(11, 139)
        Me.LBinfo_q.Name = "LBinfo_q"
        Me.LBinfo_q.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_q.TabIndex = 2007
        Me.LBinfo_q.Text = "LBinfo_q"
        Me.LBinfo_q.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VD
        '
        Me.TBinfo_VD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VD.Location = New System.Drawing.Point(212, 280)
        Me.TBinfo_VD.MaxLength = 10
        Me.TBinfo_VD.Name = "TBinfo_VD"
        Me.TBinfo_VD.ReadOnly = True
        Me.TBinfo_VD.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VD.TabIndex = 945
        Me.TBinfo_VD.TabStop = False
        Me.TBinfo_VD.Tag = ""
        Me.TBinfo_VD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VD
        '
        Me.LBinfo_VD.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VD.Location = New System.Drawing.Point(11, 279)
        Me.LBinfo_VD.Name = "LBinfo_VD"
        Me.LBinfo_VD.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_VD.TabIndex = 2017
        Me.LBinfo_VD.Text = "LBinfo_VD"
        Me.LBinfo_VD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HSST
        '
        Me.TBinfo_HSST.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HSST.Location = New System.Drawing.Point(212, 252)
        Me.TBinfo_HSST.MaxLength = 10
        Me.TBinfo_HSST.Name = "TBinfo_HSST"
        Me.TBinfo_HSST.ReadOnly = True
        Me.TBinfo_HSST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HSST.TabIndex = 940
        Me.TBinfo_HSST.TabStop = False
        Me.TBinfo_HSST.Tag = ""
        Me.TBinfo_HSST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HSST
        '
        Me.LBinfo_HSST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HSST.Location = New System.Drawing.Point(11, 251)
        Me.LBinfo_HSST.Name = "LBinfo_HSST"
        Me.LBinfo_HSST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HSST.TabIndex = 2015
        Me.LBinfo_HSST.Text = "LBinfo_HSST"
        Me.LBinfo_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HTST
        '
        Me.TBinfo_HTST.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HTST.Location = New System.Drawing.Point(212, 224)
        Me.TBinfo_HTST.MaxLength = 10
        Me.TBinfo_HTST.Name = "TBinfo_HTST"
        Me.TBinfo_HTST.ReadOnly = True
        Me.TBinfo_HTST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HTST.TabIndex = 935
        Me.TBinfo_HTST.TabStop = False
        Me.TBinfo_HTST.Tag = ""
        Me.TBinfo_HTST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HTST
        '
        Me.LBinfo_HTST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HTST.Location = New System.Drawing.Point(11, 223)
        Me.LBinfo_HTST.Name = "LBinfo_HTST"
        Me.LBinfo_HTST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HTST.TabIndex = 2013
        Me.LBinfo_HTST.Text = "LBinfo_HTST"
        Me.LBinfo_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_HT
        '
        Me.TBinfo_HT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_HT.Location = New System.Drawing.Point(212, 196)
        Me.TBinfo_HT.MaxLength = 10
        Me.TBinfo_HT.Name = "TBinfo_HT"
        Me.TBinfo_HT.ReadOnly = True
        Me.TBinfo_HT.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_HT.TabIndex = 930
        Me.TBinfo_HT.TabStop = False
        Me.TBinfo_HT.Tag = ""
        Me.TBinfo_HT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_HT
        '
        Me.LBinfo_HT.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_HT.Location = New System.Drawing.Point(11, 195)
        Me.LBinfo_HT.Name = "LBinfo_HT"
        Me.LBinfo_HT.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_HT.TabIndex = 2011
        Me.LBinfo_HT.Text = "LBinfo_HT"
        Me.LBinfo_HT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_hs
        '
        Me.TBinfo_hs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_hs.Location = New System.Drawing.Point(212, 168)
        Me.TBinfo_hs.MaxLength = 10
        Me.TBinfo_hs.Name = "TBinfo_hs"
        Me.TBinfo_hs.ReadOnly = True
        Me.TBinfo_hs.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_hs.TabIndex = 925
        Me.TBinfo_hs.TabStop = False
        Me.TBinfo_hs.Tag = ""
        Me.TBinfo_hs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_hs
        '
        Me.LBinfo_hs.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_hs.Location = New System.Drawing.Point(11, 167)
        Me.LBinfo_hs.Name = "LBinfo_hs"
        Me.LBinfo_hs.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_hs.TabIndex = 2009
        Me.LBinfo_hs.Text = "LBinfo_hs"
        Me.LBinfo_hs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_R2
        '
        Me.TBinfo_R2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_R2.Location = New System.Drawing.Point(530, 84)
        Me.TBinfo_R2.MaxLength = 10
        Me.TBinfo_R2.Name = "TBinfo_R2"
        Me.TBinfo_R2.ReadOnly = True
        Me.TBinfo_R2.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_R2.TabIndex = 955
        Me.TBinfo_R2.TabStop = False
        Me.TBinfo_R2.Tag = ""
        Me.TBinfo_R2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_R2
        '
        Me.LBinfo_R2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_R2.Location = New System.Drawing.Point(329, 83)
        Me.LBinfo_R2.Name = "LBinfo_R2"
        Me.LBinfo_R2.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_R2.TabIndex = 2021
        Me.LBinfo_R2.Text = "LBinfo_R2"
        Me.LBinfo_R2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_REND
        '
        Me.TBinfo_REND.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_REND.Location = New System.Drawing.Point(530, 56)
        Me.TBinfo_REND.MaxLength = 10
        Me.TBinfo_REND.Name = "TBinfo_REND"
        Me.TBinfo_REND.ReadOnly = True
        Me.TBinfo_REND.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_REND.TabIndex = 950
        Me.TBinfo_REND.TabStop = False
        Me.TBinfo_REND.Tag = ""
        Me.TBinfo_REND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_REND
        '
        Me.LBinfo_REND.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_REND.Location = New System.Drawing.Point(329, 55)
        Me.LBinfo_REND.Name = "LBinfo_REND"
        Me.LBinfo_REND.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_REND.TabIndex = 2019
        Me.LBinfo_REND.Text = "LBinfo_REND"
        Me.LBinfo_REND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_VP
        '
        Me.TBinfo_VP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_VP.Location = New System.Drawing.Point(530, 168)
        Me.TBinfo_VP.MaxLength = 10
        Me.TBinfo_VP.Name = "TBinfo_VP"
        Me.TBinfo_VP.ReadOnly = True
        Me.TBinfo_VP.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_VP.TabIndex = 970
        Me.TBinfo_VP.TabStop = False
        Me.TBinfo_VP.Tag = ""
        Me.TBinfo_VP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_VP
        '
        Me.LBinfo_VP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_VP.Location = New System.Drawing.Point(329, 167)
        Me.LBinfo_VP.Name = "LBinfo_VP"
        Me.LBinfo_VP.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_VP.TabIndex = 2027
        Me.LBinfo_VP.Text = "LBinfo_VP"
        Me.LBinfo_VP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABSE
        '
        Me.TBinfo_PABSE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABSE.Location = New System.Drawing.Point(530, 140)
        Me.TBinfo_PABSE.MaxLength = 10
        Me.TBinfo_PABSE.Name = "TBinfo_PABSE"
        Me.TBinfo_PABSE.ReadOnly = True
        Me.TBinfo_PABSE.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABSE.TabIndex = 965
        Me.TBinfo_PABSE.TabStop = False
        Me.TBinfo_PABSE.Tag = ""
        Me.TBinfo_PABSE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABSE
        '
        Me.LBinfo_PABSE.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABSE.Location = New System.Drawing.Point(329, 139)
        Me.LBinfo_PABSE.Name = "LBinfo_PABSE"
        Me.LBinfo_PABSE.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_PABSE.TabIndex = 2025
        Me.LBinfo_PABSE.Text = "LBinfo_PABSE"
        Me.LBinfo_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_PABST
        '
        Me.TBinfo_PABST.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_PABST.Location = New System.Drawing.Point(530, 112)
        Me.TBinfo_PABST.MaxLength = 10
        Me.TBinfo_PABST.Name = "TBinfo_PABST"
        Me.TBinfo_PABST.ReadOnly = True
        Me.TBinfo_PABST.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_PABST.TabIndex = 960
        Me.TBinfo_PABST.TabStop = False
        Me.TBinfo_PABST.Tag = ""
        Me.TBinfo_PABST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_PABST
        '
        Me.LBinfo_PABST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_PABST.Location = New System.Drawing.Point(329, 111)
        Me.LBinfo_PABST.Name = "LBinfo_PABST"
        Me.LBinfo_PABST.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_PABST.TabIndex = 2023
        Me.LBinfo_PABST.Text = "LBinfo_PABST"
        Me.LBinfo_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_rwa
        '
        Me.TBinfo_rwa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_rwa.Location = New System.Drawing.Point(530, 196)
        Me.TBinfo_rwa.MaxLength = 10
        Me.TBinfo_rwa.Name = "TBinfo_rwa"
        Me.TBinfo_rwa.ReadOnly = True
        Me.TBinfo_rwa.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_rwa.TabIndex = 975
        Me.TBinfo_rwa.TabStop = False
        Me.TBinfo_rwa.Tag = ""
        Me.TBinfo_rwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBinfo_rwa
        '
        Me.LBinfo_rwa.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBinfo_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBinfo_rwa.Location = New System.Drawing.Point(329, 195)
        Me.LBinfo_rwa.Name = "LBinfo_rwa"
        Me.LBinfo_rwa.Size = New System.Drawing.Size(195, 24)
        Me.LBinfo_rwa.TabIndex = 2029
        Me.LBinfo_rwa.Text = "LBinfo_rwa"
        Me.LBinfo_rwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBinfo_t
        '
        Me.TBinfo_t.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TBinfo_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBinfo_t.Location = New System.Drawing.Point(212, 56)
        Me.TBinfo_t.MaxLength = 10
        Me.TBinfo_t.Name = "TBinfo_t"
        Me.TBinfo_t.ReadOnly = True
        Me.TBinfo_t.Size = New System.Drawing.Size(56, 22)
        Me.TBinfo_t.TabIndex = 905
        Me.TBinfo_t.TabStop = False
        Me.TBinfo_t.Tag = ""
        Me.TBinfo_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GBinformations
        '
        Me.GBinformations.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GBinformations.Controls.Add(Me.LBunit_rwa)
        Me.GBinformations.Controls.Add(Me.LBunit_PABSE)
        Me.GBinformations.Controls.Add(Me.LBunit_PABST)
        Me.GBinformations.Controls.Add(Me.LBunit_R2)
        Me.GBinformations.Controls.Add(Me.LBunit_t)
        Me.GBinformations.Controls.Add(Me.LBunit_pb)
        Me.GBinformations.Controls.Add(Me.LBunit_Ro)
        Me.GBinformations.Controls.Add(Me.LBunit_q)
        Me.GBinformations.Controls.Add(Me.LBunit_VD)
        Me.GBinformations.Controls.Add(Me.LBunit_REND)
        Me.GBinformations.Controls.Add(Me.LBunit_HT)
        Me.GBinformations.Controls.Add(Me.LBunit_HTST)
        Me.GBinformations.Controls.Add(Me.LBunit_HSST)
        Me.GBinformations.Controls.Add(Me.LBunit_VP)
        Me.GBinformations.Controls.Add(Me.LBunit_hs)
        Me.GBinformations.Controls.Add(Me.TBinfo_FanDesc)
        Me.GBinformations.Controls.Add(Me.TBinfo_rwa)
        Me.GBinformations.Controls.Add(Me.LBinfo_t)
        Me.GBinformations.Controls.Add(Me.LBinfo_rwa)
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
        Me.GBinformations.Location = New System.Drawing.Point(656, 342)
        Me.GBinformations.Name = "GBinformations"
        Me.GBinformations.Size = New System.Drawing.Size(648, 330)
        Me.GBinformations.TabIndex = 80
        Me.GBinformations.TabStop = False
        Me.GBinformations.Text = "GBinformations"
        '
        'LBunit_rwa
        '
        Me.LBunit_rwa.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_rwa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_rwa.Location = New System.Drawing.Point(592, 195)
        Me.LBunit_rwa.Name = "LBunit_rwa"
        Me.LBunit_rwa.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_rwa.TabIndex = 2044
        Me.LBunit_rwa.Text = "un"
        Me.LBunit_rwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABSE
        '
        Me.LBunit_PABSE.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_PABSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABSE.Location = New System.Drawing.Point(592, 139)
        Me.LBunit_PABSE.Name = "LBunit_PABSE"
        Me.LBunit_PABSE.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABSE.TabIndex = 2043
        Me.LBunit_PABSE.Text = "un"
        Me.LBunit_PABSE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_PABST
        '
        Me.LBunit_PABST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_PABST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_PABST.Location = New System.Drawing.Point(592, 111)
        Me.LBunit_PABST.Name = "LBunit_PABST"
        Me.LBunit_PABST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_PABST.TabIndex = 2042
        Me.LBunit_PABST.Text = "un"
        Me.LBunit_PABST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_R2
        '
        Me.LBunit_R2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_R2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_R2.Location = New System.Drawing.Point(592, 83)
        Me.LBunit_R2.Name = "LBunit_R2"
        Me.LBunit_R2.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_R2.TabIndex = 2041
        Me.LBunit_R2.Text = "un"
        Me.LBunit_R2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_t
        '
        Me.LBunit_t.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_t.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_t.Location = New System.Drawing.Point(273, 55)
        Me.LBunit_t.Name = "LBunit_t"
        Me.LBunit_t.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_t.TabIndex = 2040
        Me.LBunit_t.Text = "un"
        Me.LBunit_t.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_pb
        '
        Me.LBunit_pb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_pb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_pb.Location = New System.Drawing.Point(273, 83)
        Me.LBunit_pb.Name = "LBunit_pb"
        Me.LBunit_pb.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_pb.TabIndex = 2039
        Me.LBunit_pb.Text = "un"
        Me.LBunit_pb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_Ro
        '
        Me.LBunit_Ro.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_Ro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_Ro.Location = New System.Drawing.Point(273, 111)
        Me.LBunit_Ro.Name = "LBunit_Ro"
        Me.LBunit_Ro.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_Ro.TabIndex = 2038
        Me.LBunit_Ro.Text = "un"
        Me.LBunit_Ro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_q
        '
        Me.LBunit_q.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_q.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_q.Location = New System.Drawing.Point(273, 139)
        Me.LBunit_q.Name = "LBunit_q"
        Me.LBunit_q.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_q.TabIndex = 2037
        Me.LBunit_q.Text = "un"
        Me.LBunit_q.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_VD
        '
        Me.LBunit_VD.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_VD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VD.Location = New System.Drawing.Point(273, 279)
        Me.LBunit_VD.Name = "LBunit_VD"
        Me.LBunit_VD.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VD.TabIndex = 2036
        Me.LBunit_VD.Text = "un"
        Me.LBunit_VD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_REND
        '
        Me.LBunit_REND.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_REND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_REND.Location = New System.Drawing.Point(592, 55)
        Me.LBunit_REND.Name = "LBunit_REND"
        Me.LBunit_REND.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_REND.TabIndex = 2035
        Me.LBunit_REND.Text = "un"
        Me.LBunit_REND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HT
        '
        Me.LBunit_HT.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HT.Location = New System.Drawing.Point(273, 195)
        Me.LBunit_HT.Name = "LBunit_HT"
        Me.LBunit_HT.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HT.TabIndex = 2034
        Me.LBunit_HT.Text = "un"
        Me.LBunit_HT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HTST
        '
        Me.LBunit_HTST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HTST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HTST.Location = New System.Drawing.Point(273, 223)
        Me.LBunit_HTST.Name = "LBunit_HTST"
        Me.LBunit_HTST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HTST.TabIndex = 2033
        Me.LBunit_HTST.Text = "un"
        Me.LBunit_HTST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_HSST
        '
        Me.LBunit_HSST.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_HSST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_HSST.Location = New System.Drawing.Point(273, 251)
        Me.LBunit_HSST.Name = "LBunit_HSST"
        Me.LBunit_HSST.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_HSST.TabIndex = 2032
        Me.LBunit_HSST.Text = "un"
        Me.LBunit_HSST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_VP
        '
        Me.LBunit_VP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_VP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_VP.Location = New System.Drawing.Point(592, 167)
        Me.LBunit_VP.Name = "LBunit_VP"
        Me.LBunit_VP.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_VP.TabIndex = 2031
        Me.LBunit_VP.Text = "un"
        Me.LBunit_VP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBunit_hs
        '
        Me.LBunit_hs.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LBunit_hs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBunit_hs.Location = New System.Drawing.Point(273, 167)
        Me.LBunit_hs.Name = "LBunit_hs"
        Me.LBunit_hs.Size = New System.Drawing.Size(50, 24)
        Me.LBunit_hs.TabIndex = 2030
        Me.LBunit_hs.Text = "un"
        Me.LBunit_hs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSsize
        '
        Me.TSsize.AutoSize = False
        Me.TSsize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TSsize.Dock = System.Windows.Forms.DockStyle.None
        Me.TSsize.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TSsize.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSDDsize})
        Me.TSsize.Location = New System.Drawing.Point(3, 314)
        Me.TSsize.Name = "TSsize"
        Me.TSsize.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TSsize.Size = New System.Drawing.Size(1301, 25)
        Me.TSsize.TabIndex = 60
        Me.TSsize.TabStop = True
        Me.TSsize.Text = "TSsize"
        '
        'TSDDsize
        '
        Me.TSDDsize.AutoToolTip = False
        Me.TSDDsize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TSDDsize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDsize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSDDsize.Image = CType(resources.GetObject("TSDDsize.Image"), System.Drawing.Image)
        Me.TSDDsize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDDsize.Name = "TSDDsize"
        Me.TSDDsize.Size = New System.Drawing.Size(58, 22)
        Me.TSDDsize.Tag = "NONE"
        Me.TSDDsize.Text = "TSDDsize"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator4.Tag = "NONE"
        '
        'xxxxxxxxxx
        '
        Me.xxxxxxxxxx.Name = "xxxxxxxxxx"
        Me.xxxxxxxxxx.Size = New System.Drawing.Size(23, 23)
        '
        'RBpToolTip
        '
        Me.RBpToolTip.AutomaticDelay = 150
        Me.RBpToolTip.IsBalloon = True
        Me.RBpToolTip.ShowAlways = True
        Me.RBpToolTip.StripAmpersands = True
        Me.RBpToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'TbObservation
        '
        Me.TbObservation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbObservation.Location = New System.Drawing.Point(140, 287)
        Me.TbObservation.MaxLength = 100
        Me.TbObservation.Name = "TbObservation"
        Me.TbObservation.Size = New System.Drawing.Size(993, 22)
        Me.TbObservation.TabIndex = 35
        '
        'LbObservation
        '
        Me.LbObservation.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LbObservation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbObservation.Location = New System.Drawing.Point(3, 286)
        Me.LbObservation.Name = "LbObservation"
        Me.LbObservation.Size = New System.Drawing.Size(131, 24)
        Me.LbObservation.TabIndex = 449
        Me.LbObservation.Text = "LbObservation"
        Me.LbObservation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FRMselection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(1324, 740)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1340, 707)
        Me.Controls.Add(Me.TbObservation)
        Me.Controls.Add(Me.LbObservation)
        Me.Controls.Add(Me.TSsize)
        Me.Controls.Add(Me.GBinformations)
        Me.Controls.Add(Me.GBactions)
        Me.Controls.Add(Me.GBgeneral)
        Me.Controls.Add(Me.GBSelection)
        Me.Controls.Add(Me.GBOperationsConditions)
        Me.Controls.Add(Me.TSprincipal)
        Me.Controls.Add(Me.DGVresult)
        Me.Controls.Add(Me.BTcalculate)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FRMselection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FRMselection"
        CType(Me.DGVresult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TSprincipal.ResumeLayout(False)
        Me.TSprincipal.PerformLayout()
        Me.GBOperationsConditions.ResumeLayout(False)
        Me.GBOperationsConditions.PerformLayout()
        CType(Me.PBOperationsConditions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBSelection.ResumeLayout(False)
        CType(Me.PBSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBHz.ResumeLayout(False)
        Me.GBHz.PerformLayout()
        Me.GBphase.ResumeLayout(False)
        Me.GBphase.PerformLayout()
        Me.GBgeneral.ResumeLayout(False)
        CType(Me.PBgeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBpoles.ResumeLayout(False)
        Me.GBpoles.PerformLayout()
        Me.GBactions.ResumeLayout(False)
        Me.GBinformations.ResumeLayout(False)
        Me.GBinformations.PerformLayout()
        Me.TSsize.ResumeLayout(False)
        Me.TSsize.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
