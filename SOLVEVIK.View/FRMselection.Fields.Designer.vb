Partial Class FRMselection
    Inherits System.Windows.Forms.Form

    Public WithEvents TSprincipal As System.Windows.Forms.ToolStrip
    Public WithEvents TSDDBsettings As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents TSMappLanguage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMreportsLanguage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMsetConnection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSSsettings As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents BTcalculate As System.Windows.Forms.Button
    Public WithEvents DGVresult As System.Windows.Forms.DataGridView
    Public WithEvents GBOperationsConditions As System.Windows.Forms.GroupBox
    Public WithEvents TB_Ro As System.Windows.Forms.TextBox
    Public WithEvents LBconstantRo As System.Windows.Forms.Label
    Public WithEvents TB_H As System.Windows.Forms.TextBox
    Public WithEvents LBaltitude As System.Windows.Forms.Label
    Public WithEvents TB_pb As System.Windows.Forms.TextBox
    Public WithEvents LBpressure As System.Windows.Forms.Label
    Public WithEvents TB_t As System.Windows.Forms.TextBox
    Public WithEvents LBtemperature As System.Windows.Forms.Label
    Public WithEvents TB_R As System.Windows.Forms.TextBox
    Public WithEvents LBconstantR As System.Windows.Forms.Label
    Public WithEvents LBor As System.Windows.Forms.Label
    Public WithEvents GBSelection As System.Windows.Forms.GroupBox
    Public WithEvents LBserie As System.Windows.Forms.Label
    Public WithEvents TB_hs As System.Windows.Forms.TextBox
    Public WithEvents LB_hs As System.Windows.Forms.Label
    Public WithEvents TB_q As System.Windows.Forms.TextBox
    Public WithEvents LB_q As System.Windows.Forms.Label
    Public WithEvents CBserieLine As System.Windows.Forms.ComboBox
    Public WithEvents GBHz As System.Windows.Forms.GroupBox
    Public WithEvents RB60 As System.Windows.Forms.RadioButton
    Public WithEvents RB50 As System.Windows.Forms.RadioButton
    Public WithEvents GBphase As System.Windows.Forms.GroupBox
    Public WithEvents RB3F As System.Windows.Forms.RadioButton
    Public WithEvents RB1F As System.Windows.Forms.RadioButton
    Public WithEvents GBgeneral As System.Windows.Forms.GroupBox
    Public WithEvents CBmotorType As System.Windows.Forms.ComboBox
    Public WithEvents LBmotorType As System.Windows.Forms.Label
    Public WithEvents BTcurve As System.Windows.Forms.Button
    Public WithEvents BTnoise As System.Windows.Forms.Button
    Public WithEvents BTrotation As System.Windows.Forms.Button
    Public WithEvents BTexportDLL As System.Windows.Forms.Button
    Public WithEvents BTedit As System.Windows.Forms.Button
    Public WithEvents GBactions As System.Windows.Forms.GroupBox
    Public WithEvents TBinfo_FanDesc As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_t As System.Windows.Forms.Label
    Public WithEvents TBinfo_pb As System.Windows.Forms.TextBox
    Public WithEvents LBinfo_pb As System.Windows.Forms.Label
    Public WithEvents TBinfo_Ro As System.Windows.Forms.TextBox

End Class
