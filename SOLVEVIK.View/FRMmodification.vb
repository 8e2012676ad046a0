' Edits one stored selection that the caller hands over in three dictionaries, set through the
' public properties before the form is shown. Load reads fixed keys from them and fills the series
' combo, the size list, the class radio buttons and the information boxes, passing several values
' through Temperature, AtmPress, Flow, Pressure and Power. Save checks the inputs, clears those
' same dictionary objects and refills them from the controls, then closes with OK. Exit closes
' with Cancel and leaves the dictionaries untouched.
Imports System.Reflection

Imports System.ComponentModel

Imports SOLVEVIK
Imports SOLVEVIK.Values


Public Class FRMmodification

#Region "Declaration"

    ''' <summary>
    ''' Supplies the rows for the series combo and the size list for a given series text.
    ''' </summary>
    Private tmp_ClassFRM As New [Module].CLSselection

#End Region
    ''' <summary>
    ''' The form itself is translated under its own name with the version appended. Each top-level
    ''' control is looked up under "FRMselection", so its captions come from that form's entries.
    ''' Controls nested inside group boxes are not part of Me.Controls and are not visited here.
    ''' </summary>
    Public Sub New()
        MyBase.New

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        '*****************************************************
        ' Mostra versão do sistema na sua form !
        '*****************************************************
        Dim tmpCLS As New CLSopenAllObjects
        Dim tmpObjectLookup As New [Module].ObjectLookUp
        tmpObjectLookup.ControlReturn(Me, Values.Language, Me.Name, "", 0, " ( " + tmpCLS.str_Version + " )", False)

        '*****************************************************
        ' Mostra idioma no Sub-Menu !
        '*****************************************************
        For Each ctrl As Control In Me.Controls
            tmpObjectLookup.ControlReturn(ctrl, Values.Language, "FRMselection", "", 0, "", False)
        Next
    End Sub

#Region "Dictionary"

    ''' <summary>
    ''' These stay Nothing until the caller assigns them through the Set_get_ properties, and both
    ''' Load and Save index into them, so all three must be set before the form is shown.
    ''' </summary>
    Private Property Dictionary_Int16 As Dictionary(Of String, Int16)
    Private Property Dictionary_String As Dictionary(Of String, String)
    Private Property Dictionary_Decimal As Dictionary(Of String, Decimal)

#End Region

    '*****************************************************
    ' Atualização dos objectos do form
    '*****************************************************
    Private Sub FRMmodification_Load(sender As Object, e As EventArgs) Handles Me.Load
        '*****************************************************
        ' Preenche a selecção
        '*****************************************************
        InitializeSerieLine()

        ' A SelectedValue set in code does not raise SelectionChangeCommitted, so the size list is
        ' loaded explicitly right after. InitializeSize reads CBserieLine.Text, so it must run
        ' after this line has picked the series.
        CBserieLine.SelectedValue = Dictionary_Int16("NJOB")
        InitializeSize()

        CBsize.Text = Dictionary_String("CHARS")
        TB_RC.Text = Dictionary_String("RC")
        ' An angle of 0 is shown as an empty box. Save turns an empty box back into 0, because
        ' Convert.ToInt16("") throws and the Catch stores CType(Nothing, Int16), which is 0.
        TB_angle.Text = IIf(Dictionary_Int16("NANG") = 0, Nothing, Dictionary_Int16("NANG"))

        ' Here the form name is the last argument of each unit call, while Save passes it one
        ' position earlier. The load and save calls therefore mirror each other. Rounding differs
        ' by field: t, pb, q and the powers use 2 decimals, the heads use 1, Ro uses 3 and R2 uses
        ' 0.
        TBinfo_t.Text = Math.Round(Convert.ToDouble(Temperature(Dictionary_Decimal("t"), 3, 3, Nothing, Nothing, "FRMselection")), 2)
        TBinfo_pb.Text = Math.Round(Convert.ToDouble(AtmPress(Dictionary_Decimal("pb"), 1, 1, Nothing, Nothing, "FRMselection")), 2)
        TBinfo_Ro.Text = Math.Round(Convert.ToDouble(Dictionary_Decimal("Ro")), 3)
        TBinfo_q.Text = Math.Round(Convert.ToDouble(Flow(Dictionary_Decimal("q"), 2, 2, Nothing, Nothing, "FRMselection")), 2)
        TBinfo_hs.Text = Math.Round(Convert.ToDouble(Pressure(Dictionary_Decimal("hs"), 4, 4, Nothing, Nothing, "FRMselection")), 1)
        TBinfo_HT.Text = Math.Round(Convert.ToDouble(Pressure(Dictionary_Decimal("HT"), 4, 4, Nothing, Nothing, "FRMselection")), 1)
        TBinfo_HTST.Text = Math.Round(Convert.ToDouble(Pressure(Dictionary_Decimal("HTST"), 4, 4, Nothing, Nothing, "FRMselection")), 1)
        TBinfo_HSST.Text = Math.Round(Convert.ToDouble(Pressure(Dictionary_Decimal("HSST"), 4, 4, Nothing, Nothing, "FRMselection")), 1)
        TBinfo_VD.Text = Math.Round(Convert.ToDouble(Dictionary_Decimal("VD")), 2)
        TBinfo_REND.Text = Math.Round(Convert.ToDouble(Dictionary_Decimal("REND")), 2)
        TBinfo_R2.Text = Math.Round(Convert.ToDouble(Dictionary_Decimal("R2")), 0)
        TBinfo_PABST.Text = Math.Round(Convert.ToDouble(Power(Dictionary_Decimal("PABST"), 18, 18, Nothing, Nothing, "FRMselection")), 2)
        TBinfo_PABSE.Text = Math.Round(Convert.ToDouble(Power(Dictionary_Decimal("PABSE"), 18, 18, Nothing, Nothing, "FRMselection")), 2)
        TBinfo_VP.Text = Math.Round(Convert.ToDouble(Dictionary_Decimal("VP")), 2)

        ' Selects the radio button whose Tag equals the stored class. If no Tag matches, nothing
        ' is checked and Save will refuse until the user picks one.
        For Each rbt As RadioButton In GBclass.Controls.OfType(Of RadioButton)()
            If rbt.Tag = Dictionary_String("CLS") Then
                rbt.Checked = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' The old binding is dropped before the new table is bound. The combo shows the SerieLinha
    ''' column and returns NJOBnum as its value.
    ''' </summary>
    Private Sub InitializeSerieLine()
        If Not IsNothing(CBserieLine.DataSource) Then CBserieLine.DataSource = Nothing
        Dim dsr As DataTable
        dsr = tmp_ClassFRM.GetSerieLine(0)

        With CBserieLine
            .DataSource = dsr
            .DisplayMember = "SerieLinha"
            .ValueMember = "NJOBnum"
            ' Nothing is selected after binding, so Load must set SelectedValue itself.
            .SelectedIndex = -1 ' Don't select anything
        End With

    End Sub

    ''' <summary>
    ''' The size list depends on the series text currently shown. It is rebuilt from scratch each
    ''' time and left unselected, so Save stays blocked until a size is chosen.
    ''' </summary>
    Private Sub InitializeSize()
        If CBsize.Items.Count > 0 Then CBsize.Items.Clear()
        Dim List As List(Of String) = tmp_ClassFRM.GetSize(CBserieLine.Text)

        For Each item As String In List
            CBsize.Items.Add(item)
        Next
        CBsize.SelectedIndex = -1
    End Sub

#Region "Control of the Dimension and Values of the text boxes (Only number)"
    ''' <summary>
    ''' Setting Handled to True drops the keystroke, which keeps these decimal boxes numeric while
    ''' typing. TBinfo_R2 is not in this list, which is why Save checks it separately with TryParse.
    ''' </summary>
    Private Sub TBdoubleUp0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TBinfo_Ro.KeyPress, TBinfo_q.KeyPress, TBinfo_VD.KeyPress, TBinfo_HSST.KeyPress, TBinfo_HTST.KeyPress, TBinfo_HT.KeyPress, TBinfo_hs.KeyPress, TBinfo_REND.KeyPress, TBinfo_VP.KeyPress, TBinfo_PABSE.KeyPress, TBinfo_PABST.KeyPress
        e.Handled = [Module].STRvalControlNumeric.ControlValueDoubleH(e, sender.Text.ToString, 0)
    End Sub

    ''' <summary>
    ''' Temperature uses a separate validator from the other decimal boxes.
    ''' </summary>
    Private Sub TBdouble_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TBinfo_t.KeyPress
        e.Handled = [Module].STRvalControlNumeric.ControlValueDouble(e, sender.Text.ToString)
    End Sub

#End Region

    ''' <summary>
    ''' The angle and atmospheric pressure boxes share the integer validator.
    ''' </summary>
    Private Sub TBintUpIgual0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TB_angle.KeyPress, TBinfo_pb.KeyPress
        e.Handled = [Module].STRvalControlNumeric.ControlValueIntHigual(e, sender.Text.ToString, 0)
    End Sub

    ''' <summary>
    ''' Runs only on a user choice, and it discards any size chosen before.
    ''' </summary>
    Private Sub CBserieLine_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CBserieLine.SelectionChangeCommitted
        InitializeSize()
    End Sub


    ''' <summary>
    ''' Checks run in order: series and size, then class, then the information boxes. Any failed
    ''' check returns without a message, leaving the form open and the dictionaries unchanged.
    ''' </summary>
    Private Sub BTSave_Click(sender As Object, e As EventArgs) Handles BTSave.Click
        '*****************************************************
        ' Há seleção colocada no CBserieLine
        '*****************************************************
        If CBserieLine.SelectedIndex = -1 OrElse CBsize.SelectedIndex = -1 Then Exit Sub

        '*****************************************************
        ' Primeira validação: Seleção da classe
        '*****************************************************
        Dim Val_cls As String = Nothing

        ' The first checked button in this order supplies its Tag as the class value.
        Select Case True
            Case RBcl1.Checked
                Val_cls = RBcl1.Tag
            Case RBcl2.Checked
                Val_cls = RBcl2.Tag
            Case RBcl3.Checked
                Val_cls = RBcl3.Tag
            Case RBcl4.Checked
                Val_cls = RBcl4.Tag
            Case RBclSP.Checked
                Val_cls = RBclSP.Tag
            Case RBclL.Checked
                Val_cls = RBclL.Tag
            Case RBclSR.Checked
                Val_cls = RBclSR.Tag
        End Select

        If Val_cls = Nothing Then Exit Sub

        '*****************************************************
        ' Há dados a inserir no GBinformations
        '*****************************************************

        Dim tmp_R2 As Decimal
        ' Every text box in GBinformations must be non-blank. Only R2 is also required to parse as
        ' a Decimal.
        For Each text As TextBox In GBinformations.Controls.OfType(Of TextBox)()
            If (String.IsNullOrWhiteSpace(text.Text)) Then Return
            If text.Name = "TBinfo_R2" AndAlso Not Decimal.TryParse(text.Text, tmp_R2) Then Return
        Next
        '*****************************************************
        ' Copia os elementos para o Dictionary
        '*****************************************************

        Dictionary_Int16.Clear()
        ' Clearing happens only after every check has passed. These are the caller's own
        ' dictionary objects, so the caller sees the new contents.
        Dictionary_String.Clear()
        Dictionary_Decimal.Clear()

        Try
            Dictionary_Int16.Add("NANG", Convert.ToInt16(TB_angle.Text))
        Catch ex As Exception
            Dictionary_Int16.Add("NANG", CType(Nothing, Int16))
        End Try
        ' NJOB comes from the NJOBnum column bound as ValueMember.
        Dictionary_Int16.Add("NJOB", Convert.ToInt16(CBserieLine.SelectedValue))

        Dictionary_String.Add("CHARS", CBsize.Text)
        Dictionary_String.Add("CLS", Val_cls)
        ' "serie" is written here, but Load never reads it back.
        Dictionary_String.Add("serie", CBserieLine.Text)
        Dictionary_String.Add("RC", TB_RC.Text)

        ' The key is the box name without its prefix, so TBinfo_HTST is stored as "HTST", the same
        ' key Load reads. Ro, VD, REND, R2 and VP go through Case Else with a plain
        ' Convert.ToDecimal. Text it cannot read throws here, after the dictionaries have already
        ' been cleared.
        For Each _text As TextBox In GBinformations.Controls.OfType(Of TextBox)()
            Select Case _text.Name
                Case "TBinfo_t"
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), Temperature(_text.Text, 3, 3, Nothing, "FRMselection", Nothing))
                Case "TBinfo_pb"
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), AtmPress(_text.Text, 1, 1, Nothing, "FRMselection", Nothing))
                Case "TBinfo_q"
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), Flow(_text.Text, 2, 2, Nothing, "FRMselection", Nothing))
                Case "TBinfo_hs", "TBinfo_HT", "TBinfo_HTST", "TBinfo_HSST"
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), Pressure(_text.Text, 4, 4, Nothing, "FRMselection", Nothing))
                Case "TBinfo_PABST", "TBinfo_PABSE"
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), Power(_text.Text, 18, 18, Nothing, "FRMselection", Nothing))
                Case Else
                    Dictionary_Decimal.Add(Replace(_text.Name, "TBinfo_", ""), Convert.ToDecimal(_text.Text))
            End Select
        Next

        ' With the form shown modally, setting DialogResult closes it and returns OK to the
        ' caller.
        DialogResult = DialogResult.OK
    End Sub

    '*****************************************************
    ' Limpar os objectos
    '*****************************************************
    Private Sub BTclear_Click(sender As Object, e As EventArgs) Handles BTclear.Click
        ' Each box is set to "0" rather than left empty, so the blank check in Save still passes
        ' after a clear.
        For Each _text As TextBox In GBinformations.Controls.OfType(Of TextBox)()
            _text.Text = 0
        Next
    End Sub

    '*****************************************************
    ' Mostra form acima de todas as outras
    '*****************************************************
    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        ' The form stays above other windows only while the pointer is over it.
        TopMost = True
    End Sub
    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        TopMost = False
    End Sub

    '*****************************************************
    ' Mostra a form das unidades de medida !
    '*****************************************************
    Private Sub TB_DoubleClick(sender As Object, e As EventArgs) Handles TBinfo_PABSE.DoubleClick, TBinfo_PABST.DoubleClick, TBinfo_t.DoubleClick, TBinfo_pb.DoubleClick, TBinfo_q.DoubleClick, TBinfo_HT.DoubleClick, TBinfo_HTST.DoubleClick, TBinfo_HSST.DoubleClick, TBinfo_hs.DoubleClick
        Try
            ' Opens the unit dialog with the box's Tag and its current text. Any exception raised
            ' while creating or showing it is caught and ignored, so this form stays open.
            Using FrmUnSingle As New FrmUnSingle("FRMselection", sender.Tag, False, sender.text)
                FrmUnSingle.ShowDialog()
            End Using
        Catch ex As Exception

        End Try
    End Sub
    '*****************************************************
    ' Para o Exit ! Apenas sai sem nada !
    '*****************************************************
    Private Sub BTexit_Click(sender As Object, e As EventArgs) Handles BTexit.Click
        ' Closes with Cancel; the dictionaries keep whatever the caller passed in.
        DialogResult = DialogResult.Cancel
    End Sub
    '*****************************************************
    ' Propriedades do SheetForm
    '*****************************************************
    Public Property Set_get_Dictionary_Int16_Value() As Dictionary(Of String, Int16)
        Get
            ' Returns the same object that Save cleared and refilled.
            Return Dictionary_Int16
        End Get
        Set(ByVal Value As Dictionary(Of String, Int16))
            ' Stores the caller's dictionary reference, so later changes made by Save are made to
            ' that same object.
            Dictionary_Int16 = Value
        End Set
    End Property

    Public Property Set_get_Dictionary_String_Value() As Dictionary(Of String, String)
        Get
            Return Dictionary_String
        End Get
        Set(ByVal Value As Dictionary(Of String, String))
            Dictionary_String = Value
        End Set
    End Property

    Public Property Set_get_Dictionary_Decimal_Value() As Dictionary(Of String, Decimal)
        Get
            Return Dictionary_Decimal
        End Get
        Set(ByVal Value As Dictionary(Of String, Decimal))
            Dictionary_Decimal = Value
        End Set
    End Property


End Class
