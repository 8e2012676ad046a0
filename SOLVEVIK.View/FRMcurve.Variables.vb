Imports System.Collections.Generic
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Color

Imports SOLVEVIK
Imports SOLVEVIK.Tools
Imports System.Data

Partial Public Class FRMcurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents ties any Handles-bound handler to the control currently held in the field, so
    ''' assigning a different control moves those handlers to it.
    ''' </summary>
    Public WithEvents RBattA As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Being Public, these fields can be read or reassigned from outside the form, and the handler
    ''' rule described for RBattA applies to each of them.
    ''' </summary>
    Public WithEvents TBattenuationDistance As TextBox
    Public WithEvents LBattenuationDistance As Label
    Public WithEvents DGVsoundPower As DataGridView
    Public WithEvents GBsoundPower As GroupBox
    Public WithEvents RBsoundC As RadioButton
    Public WithEvents RBsoundB As RadioButton
    Public WithEvents RBsoundA As RadioButton
    Public WithEvents GBNoise As GroupBox
    Public WithEvents CBOXmanta As CheckBox
    Public WithEvents CBmanta As ComboBox
    Public WithEvents DGVmanta As DataGridView
    Public WithEvents LBinfo_q_sel As Label
    Public WithEvents TBinfo_q_sel As TextBox
    Public WithEvents LBinfo_h_sel As Label
    Public WithEvents TBinfo_h_sel As TextBox
    Public WithEvents LBinfo_REND_sel As Label
    Public WithEvents TBinfo_REND_sel As TextBox
    Public WithEvents CBxFixed As System.Windows.Forms.CheckBox
    Public WithEvents LBunit_HT As Label
    Public WithEvents LBunit_t As Label
    Public WithEvents LBunit_rwa As Label
    Public WithEvents LBunit_PABSE As Label
    Public WithEvents LBunit_PABST As Label
    Public WithEvents LBunit_R2 As Label
    Public WithEvents LBunit_pb As Label
    Public WithEvents LBunit_Ro As Label
    Public WithEvents LBunit_q As Label
    Public WithEvents LBunit_VD As Label
    Public WithEvents LBunit_REND As Label
    Public WithEvents LBunit_HTST As Label
    Public WithEvents LBunit_HSST As Label
    Public WithEvents LBunit_VP As Label
    Public WithEvents LBunit_hs As Label
    Public WithEvents BTaten As System.Windows.Forms.Button
    Public WithEvents TbObservation As System.Windows.Forms.TextBox
    Public WithEvents LbObservation As System.Windows.Forms.Label

#Region "Variables"
    ''' <summary>
    ''' These auto-properties stay Nothing until assigned, so reading a dictionary before then
    ''' throws NullReferenceException.
    ''' </summary>
    Private Property Dictionary_Int16 As Dictionary(Of String, Short)
    Private Property Dictionary_String As Dictionary(Of String, String)
    Private Property Dictionary_Decimal As Dictionary(Of String, Decimal)
    Private Property Dictionary_Double As Dictionary(Of String, Double)
    ''' <summary>
    ''' Colors are keyed by a Short rather than by a String, unlike the other four dictionaries.
    ''' </summary>
    Private Property Dictionary_CurveColors As Dictionary(Of Short, System.Drawing.Color)
    Private Property Frm_FanDesc As String
    ''' <summary>
    ''' Only the reference is kept, so values read from this row come from its DataTable at the time
    ''' of use, not at the time of assignment.
    ''' </summary>
    Private Property Frm_DGVrow As DataRow
    ''' <summary>
    ''' Until set, the value-type properties read as 0 or False.
    ''' </summary>
    Private Property Frm_Procedure As Short
    Private Property Frm_Noise As Boolean
    Private Property Frm_MouseX As Integer
    Private Property Frm_Fixo As Boolean

    ''' <summary>
    ''' Both start at 0.0. Dividing by them before assignment gives Infinity or NaN instead of
    ''' raising an exception.
    ''' </summary>
    Private Property Fn_R As Double
    Private Property Fn_DH As Double

#End Region

#Region "SETS"
    ''' <summary>
    ''' Each Set_get_ property is write-only despite its name. It stores the caller's dictionary
    ''' reference without copying, so entries the caller adds or removes later are seen by the form.
    ''' Assigning Nothing puts the property back in its Nothing state.
    ''' </summary>
    Public WriteOnly Property Set_get_Dictionary_Int16_Value As Dictionary(Of String, Short)
        Set(ByVal value As Dictionary(Of String, Short))
            Dictionary_Int16 = value
        End Set
    End Property
    Public WriteOnly Property Set_get_Dictionary_String_Value As Dictionary(Of String, String)
        Set(ByVal value As Dictionary(Of String, String))
            Dictionary_String = value
        End Set
    End Property
    Public WriteOnly Property Set_get_Dictionary_Decimal_Value As Dictionary(Of String, Decimal)
        Set(ByVal value As Dictionary(Of String, Decimal))
            Dictionary_Decimal = value
        End Set
    End Property
    Public WriteOnly Property Set_get_Dictionary_Double_Value As Dictionary(Of String, Double)
        Set(ByVal value As Dictionary(Of String, Double))
            Dictionary_Double = value
        End Set
    End Property
    ''' <summary>
    ''' This only stores the text; no control is updated here.
    ''' </summary>
    Public WriteOnly Property Set_FanDesc As String
        Set(ByVal value As String)
            Frm_FanDesc = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other setters, this writes to the control directly, so TbObservation must already
    ''' hold a TextBox. While the field is Nothing, the assignment throws NullReferenceException.
    ''' </summary>
    Public WriteOnly Property Set_Observation As String
        Set(ByVal value As String)
            TbObservation.Text = value
        End Set
    End Property
    ''' <summary>
    ''' This stores the flag only; CBxFixed is neither checked nor cleared by this setter.
    ''' </summary>
    Public WriteOnly Property Set_Fixo As Boolean
        Set(ByVal value As Boolean)
            Frm_Fixo = value
        End Set
    End Property
    ''' <summary>
    ''' The row is stored as passed. Nothing is accepted here and only fails later, when a column is
    ''' read through Frm_DGVrow.
    ''' </summary>
    Public WriteOnly Property Set_DGVrow As DataRow
        Set(ByVal value As DataRow)
            Frm_DGVrow = value
        End Set
    End Property
    ''' <summary>
    ''' The caller's DataTable reference is kept, so later changes to that table show up through
    ''' tmp_TableDGVsoundPower.
    ''' </summary>
    Public WriteOnly Property Set_TableDGVsoundPower As DataTable
        Set(ByVal value As DataTable)
            tmp_TableDGVsoundPower = value
        End Set
    End Property
#End Region

End Class
