' A dialog that shows and edits five limits kept in the shared Variables: a pe limit, and positive
' and negative bounds for V and for pe. The constructor passes the form, then each of its
' controls, to ObjectLookUp.ControlReturn with the current language. Load fills the boxes, the key
' handlers filter typing, and Save writes the values back before closing with OK; Exit closes with
' Cancel.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values

Public Class FRMlimits
    Dim tmp_ClassFRM As New SOLVEVIK.[Module].CLSselection
    '/// диктанария INI файла
    Private Property Dictionary_Int16 As Dictionary(Of String, Int16)
    Private Property Dictionary_String As Dictionary(Of String, String)
    Private Property Dictionary_Decimal As Dictionary(Of String, Decimal)

    Public Sub New()                                ' форма должна существовать в диспетчере форм

        ' Этот вызов является обязательным для конструктора форм Windows Form.
        Me.InitializeComponent()
        Dim tmpOpenAllObjects = New CLSopenAllObjects
        Dim ObjectLookUp = New SOLVEVIK.[Module].ObjectLookUp
        ' The form itself gets the version string from CLSopenAllObjects, wrapped in parentheses,
        ' as its suffix; the controls get an empty suffix.
        ObjectLookUp.ControlReturn(Me, Variables.Language, Me.Name, "", 0, " ( " + tmpOpenAllObjects.str_Version + " )", False)
        '/// обход по всем контролам формы
        Dim CTRL_ As Control
        ' Only direct children of the form are visited; controls nested inside containers are not
        ' passed on.
        For Each CTRL_ In Me.Controls
            ObjectLookUp.ControlReturn(CTRL_, Variables.Language, Me.Name, "", 0, "", False)
        Next CTRL_

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().

    End Sub

    Private Sub FRMlimits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TBlimit_pe.Text = Variables.Pe_Limit
        TBlimit_V_pos.Text = Variables.Vd_Pos
        ' Negative bounds are held as negative numbers but shown as magnitudes, so a stored Vd_Neg
        ' of -5 appears as 5.
        TBlimit_V_neg.Text = Math.Abs(Variables.Vd_Neg)
        TBlimit_pe_pos.Text = Variables.Pe_Pos
        TBlimit_pe_neg.Text = Math.Abs(Variables.Pe_Neg)
    End Sub

    Private Sub TBdoubleUp0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TBlimit_pe.KeyPress
        ' The pe limit box goes through the decimal-number filter, while the four bound boxes
        ' below use the integer filter.
        e.Handled = SOLVEVIK.[Module].STRvalControlNumeric.ControlValueDoubleH(e, sender.Text.ToString, 0)
    End Sub
    Private Sub TBintUpIgual0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TBlimit_V_pos.KeyPress, TBlimit_V_neg.KeyPress, TBlimit_pe_pos.KeyPress, TBlimit_pe_neg.KeyPress
        e.Handled = SOLVEVIK.[Module].STRvalControlNumeric.ControlValueIntHigual(e, sender.Text.ToString, 0)
    End Sub
    ''' <summary>
    ''' Every box is parsed before any value is stored; if one is empty or unparsable nothing is
    ''' stored and the dialog stays open.
    ''' </summary>
    Private Sub BTSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSave.Click
        Dim d_pe, d_vPos, d_vNeg, d_pePos, d_peNeg As Double
        If Not (Double.TryParse(TBlimit_pe.Text, d_pe) AndAlso Double.TryParse(TBlimit_V_pos.Text, d_vPos) AndAlso Double.TryParse(TBlimit_V_neg.Text, d_vNeg) AndAlso Double.TryParse(TBlimit_pe_pos.Text, d_pePos) AndAlso Double.TryParse(TBlimit_pe_neg.Text, d_peNeg)) Then Return
        ' Signs typed by the user are discarded; the positive values are stored as magnitudes.
        Variables.Pe_Limit = Math.Abs(d_pe)
        Variables.Vd_Pos = Math.Abs(d_vPos)
        ' The negative bounds always come out negative: typing 5 or -5 both store -5.
        Variables.Vd_Neg = Math.Abs(d_vNeg) * -1
        Variables.Pe_Pos = Math.Abs(d_pePos)
        Variables.Pe_Neg = Math.Abs(d_peNeg) * -1
 

        ' On a dialog shown with ShowDialog, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BTexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTexit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The form stays on top while the mouse is over it and drops back when the mouse leaves.
    ''' </summary>
    Private Sub FRM_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Me.TopMost = False
    End Sub
End Class
