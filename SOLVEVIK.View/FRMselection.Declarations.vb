' Partial declarations for the selection form, which localizes its texts on construction and fills
' its choice lists from a CLSselection instance when it loads. The Load handler also builds extra
' toolbar menus from data rows, but only when the USERDOMAIN check passes. Hovering over the form
' keeps it on top, and the result grid colours whole rows by the R2 value.
Imports SOLVEVIK.View.GlobalFunctions
Imports System.ComponentModel
Imports SOLVEVIK.Values
Imports SOLVEVIK.Module
Imports System.Drawing.Printing

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

#Region "Controls"

    Public WithEvents LBunit_pb As System.Windows.Forms.Label
    Public WithEvents LBunit_Ro As System.Windows.Forms.Label
    Public WithEvents LBunit_q As System.Windows.Forms.Label
    Public WithEvents LBunit_VD As System.Windows.Forms.Label
    Public WithEvents LBunit_REND As System.Windows.Forms.Label
    Public WithEvents LBunit_HT As System.Windows.Forms.Label
    Public WithEvents LBunit_HTST As System.Windows.Forms.Label
    Public WithEvents LBunit_HSST As System.Windows.Forms.Label
    Public WithEvents CBinverter As System.Windows.Forms.CheckBox
    Public WithEvents TbObservation As System.Windows.Forms.TextBox
    Public WithEvents LbObservation As System.Windows.Forms.Label
    Public WithEvents RBEC As System.Windows.Forms.RadioButton

#End Region

#Region "Declarations"

    ''' <summary>
    ''' The one CLSselection instance that supplies every table and list read in the Load handler.
    ''' </summary>
    Private tmp_ClassFRM As New CLSselection
    Private tmp_TableDGVresult As New DataTable
    Private tmp_SourceDGVresult As New BindingSource

    Private Property Dictionary_Int16 As New Dictionary(Of String, Int16)
    Private Property Dictionary_String As New Dictionary(Of String, String)
    Private Property Dictionary_Decimal As New Dictionary(Of String, Decimal)
    Private Property Dictionary_Double As New Dictionary(Of String, Double)

    Private Property frm_Flow As Double
    Private Property frm_Pressure As Double
    Private Property frm_DLL As Boolean = False
    Private Property frm_Yes As String
    Private Property frm_No As String
    Private Property frm_YesMenu As String
    Private Property frm_NoMenu As String
    Private Property frm_MaxValue As Int16
    ''' <summary>
    ''' Starts at -1, which no grid row index can have.
    ''' </summary>
    Private Property frm_IndexSelectedRow As Integer = -1

#End Region

#Region "Initialize"

    Public Sub New()

        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim CLSopenAllObjects As New CLSopenAllObjects
        Dim ClassObjectLookUp As New ObjectLookUp
        ' The form itself is localized first, with the version string added to its caption text.
        ClassObjectLookUp.ControlReturn(Me, Variables.Language, Me.Name, "", 0, " ( " + CLSopenAllObjects.str_Version + " )", False)

        Dim myControl As Control
        ' Me.Controls holds only direct children, so only top-level controls are localized by this
        ' loop.
        For Each myControl In Me.Controls
            ClassObjectLookUp.ControlReturn(myControl, Variables.Language, Me.Name, "", 0, "", False)
        Next

        ' The yes/no strings are looked up once in the current language and kept for later use.
        frm_Yes = ClassObjectLookUp.GetText(42, Variables.Language)
        frm_No = ClassObjectLookUp.GetText(41, Variables.Language)
        frm_YesMenu = ClassObjectLookUp.GetText(56, Variables.Language)
        frm_NoMenu = ClassObjectLookUp.GetText(55, Variables.Language)

    End Sub

    Private Sub FRMselection_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetRBpToolTip()

        EnableCommands(True, True)

        Dim dt As DataTable = tmp_ClassFRM.GetFanType()

        ' Setting SelectedIndex to 0 throws if GetFanType returns an empty table, so at least one
        ' fan type row is expected.
        With CBfanType
            .DataSource = dt
            .DisplayMember = "FanTypeDesc" 'texto
            .ValueMember = "FanType" 'code
            .SelectedIndex = 0
        End With

        Dim list As List(Of String)

        list = tmp_ClassFRM.GetMotorType()

        list = tmp_ClassFRM.GetMotorType()

        ' Each string becomes a plain combo item, with no separate value member as CBfanType has.
        For Each item As String In list
            CBmotorType.Items.Add(item)
        Next

        list = tmp_ClassFRM.GetTensao()

        For Each item As String In list
            CBtensao.Items.Add(item)
        Next

        list = tmp_ClassFRM.GetGrauProtecao()

        For Each item As String In list
            CBgrauProtecao.Items.Add(item)
        Next

        list = tmp_ClassFRM.GetIsolamento()

        For Each item As String In list
            CBisolamento.Items.Add(item)
        Next

        list = tmp_ClassFRM.GetMarcaMot()

        For Each item As String In list
            CBmarcaMot.Items.Add(item)
        Next

        ' The clear handler is called directly with Nothing for sender and e, so it must not rely
        ' on either argument.
        TSBclearAll_Click(Nothing, Nothing)

        InitializeSerieLine()

        ' The export button's visibility follows frm_DLL, which starts as False.
        BTexportDLL.Visible = frm_DLL

        ' Only users whose USERDOMAIN matches this name get the extra menus and buttons. UCase
        ' makes the match case-insensitive, and an unset USERDOMAIN matches nothing.
        If UCase(Environment.GetEnvironmentVariable("USERDOMAIN")) = "TALVILIO" Then

            ' Each row of GetTSMI becomes one menu item, which is wired by its Click column and
            ' placed by its ObjectName column.
            For Each dr As DataRow In tmp_ClassFRM.GetTSMI().Rows

                Dim ToolStripMenuItem As New ToolStripMenuItem

                ToolStripMenuItem.Text = dr.Item("ADMfuncDesc")
                ToolStripMenuItem.Name = "TSMI" + dr.Item("ADMfunc").ToString
                ' Tag keeps the raw ADMfunc value on the item, and Name prefixes the same value
                ' with "TSMI".
                ToolStripMenuItem.Tag = dr.Item("ADMfunc")
                ' A new separator is made for each row because a toolstrip item can belong to only
                ' one owner at a time.
                Dim ToolStripSeparator As New ToolStripSeparator

                ' If the Click value matches no case, the item gets no handler and does nothing
                ' when clicked.
                Select Case dr.Item("Click")
                    Case "ExecuteSelection"
                        AddHandler ToolStripMenuItem.Click, AddressOf ExecuteSelection_Click
                    Case "ExportCurve"
                        AddHandler ToolStripMenuItem.Click, AddressOf ExportCurve_Click
                    Case "FRMregister"
                        AddHandler ToolStripMenuItem.Click, AddressOf FRMregister_Click
                    Case "Function"
                        AddHandler ToolStripMenuItem.Click, AddressOf Function_Click
                    Case "SQLite"
                        AddHandler ToolStripMenuItem.Click, AddressOf SQLite_Click
                    Case "FrmTeste"
                        AddHandler ToolStripMenuItem.Click, AddressOf FRMteste_Click
                End Select

                ' If the ObjectName matches no case, the item is never added to any menu.
                ' Otherwise it is added followed by its separator.
                Select Case dr.Item("ObjectName")
                    Case "TSDDBadministration"
                        TSDDBadministration.DropDownItems.Add(ToolStripMenuItem)
                        TSDDBadministration.DropDownItems.Add(ToolStripSeparator)
                    Case "TSDDBcurve"
                        TSDDBcurve.DropDownItems.Add(ToolStripMenuItem)
                        TSDDBcurve.DropDownItems.Add(ToolStripSeparator)
                    Case "TSDDBfunctions"
                        TSDDBfunctions.DropDownItems.Add(ToolStripMenuItem)
                        TSDDBfunctions.DropDownItems.Add(ToolStripSeparator)
                    Case "TSDDBmaintenance"
                        TSDDBmaintenance.DropDownItems.Add(ToolStripMenuItem)
                        TSDDBmaintenance.DropDownItems.Add(ToolStripSeparator)
                    Case "TSDDBproposal"
                        TSDDBproposal.DropDownItems.Add(ToolStripMenuItem)
                        TSDDBproposal.DropDownItems.Add(ToolStripSeparator)

                End Select

            Next

            ' Only drop-downs named in a GetTSM row, together with their paired separators, are
            ' made visible. This loop never hides anything.
            For Each dr As DataRow In tmp_ClassFRM.GetTSM().Rows

                Select Case dr.Item("ObjectName")
                    Case "TSDDBadministration"
                        TSDDBadministration.Visible = True
                        TSSadministration.Visible = True
                    Case "TSDDBcurve"
                        TSDDBcurve.Visible = True
                        TSScurve.Visible = True
                    Case "TSDDBfunctions"
                        TSDDBfunctions.Visible = True
                        TSSfunctions.Visible = True
                    Case "TSDDBmaintenance"
                        TSDDBmaintenance.Visible = True
                        TSSmaintenance.Visible = True
                    Case "TSDDBproposal"
                        TSDDBproposal.Visible = True
                        TSSproposal.Visible = True

                End Select

            Next

            ' These two buttons are shown only inside this domain check.
            BTexportTOTUS.Visible = True
            BTedit.Visible = True

        End If

    End Sub
#End Region

#Region "DisplayMouse"

    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        ' Form MouseLeave also fires when the pointer moves onto a child control, so the form
        ' stays on top only while the pointer is over its own surface.
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Me.TopMost = False
    End Sub

#End Region

#Region "DGVresultPainting"

    Private Sub DGVresult_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVresult.CellPainting

        ' Index -1 is a header row or header column, and those cells are skipped.
        If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then

            Select Case DGVresult.Columns(e.ColumnIndex).Name
                Case "R2"
                    ' For example, an R2 value of 3600 colours the whole row through the row's
                    ' DefaultCellStyle, while 3599 leaves it as it is. The comparison uses late
                    ' binding on e.Value.
                    If e.Value >= 3600 Then
                        DGVresult.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.OrangeRed
                    End If
            End Select

        End If


    End Sub


#End Region

End Class
