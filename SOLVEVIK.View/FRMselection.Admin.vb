' Administrative tools for the selection form. The first tool creates a local SQLite database and
' its tables, and shows progress in the status strip. That progress is driven by two events from
' the database object: the first stores the maximum in frm_MaxValue, and each later event
' increments a counter kept in TslProgress.Tag. A test routine runs one fixed fan selection and
' appends the results to a text file through TXT. Click handlers pick a dialog or action from the
' sender's Tag, and the properties at the end pass values into the form's fields or read its radio
' buttons and combo boxes.
Imports System.Data.Common
Imports System.IO
Imports System.ComponentModel
Imports SOLVEVIK.Values

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"
#End Region

#Region "TOOLS/PROGRESS"

    Private Sub SQLite_Click(sender As System.Object, e As System.EventArgs)
        Dim lo As New [Module].ObjectLookUp
        ' The database is built only when the answer is not No and CreateCustomSettingsFolder
        ' returns False. Because AndAlso short-circuits, the folder call runs only after the user
        ' agrees.
        If MessageBox.Show(lo.GetText(29, Variables.Language), "SOLVEVIK Seleção", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No AndAlso Not New [Module].CLSconnection().CreateCustomSettingsFolder Then
            Dim lo_db As New [Module].CLSdbSQLite
            'DATABASE
            If lo_db.CreateDBsqlite Then
                ' The handlers are attached before CreateTables so that every progress event
                ' raised while the tables are built reaches this form.
                AddHandler lo_db.InitializeTableProgress, AddressOf InitializeTableProgress
                AddHandler lo_db.UpdateTableProgress, AddressOf UpdateTableProgress
                ' The labels are made visible and the form is refreshed before CreateTables, so
                ' the progress text is painted before the table work occupies the UI thread.
                TSSprogress.Visible = True
                TslProgress.Visible = True
                'TABLES
                Me.Refresh()
                ' The confirmation box, with the database file path, appears only when
                ' CreateTables reports success. A failure ends silently at the reset below.
                If lo_db.CreateTables Then
                    MessageBox.Show(lo.GetText(30, Variables.Language) & vbCrLf & vbCrLf & _
                                    lo_db.Get_DbFile & vbCrLf & vbCrLf & _
                                    lo.GetText(31, Variables.Language) & vbCrLf & vbCrLf & _
                                    "\\files.example\data\Public\ACCESS\SOLVEVIK_Data", "SOLVEVIK Seleção", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If
        End If
        'FINAL
        TslProgress.Tag = 0
        ' This reset runs on every path, including a No answer. The Tag counter therefore starts
        ' from 0 on the next run, and the progress labels are hidden again.
        TslProgress.Text = "0 %"
        TSSprogress.Visible = False
        TslProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Must run before the first UpdateTableProgress, because the percentage divides by the value
    ''' stored here.
    ''' </summary>
    Private Sub InitializeTableProgress(ByVal tmp_MaxValue As Int16)
        frm_MaxValue = tmp_MaxValue
    End Sub

    Private Sub UpdateTableProgress()
        ' On the first run Tag may still be Nothing, and Convert.ToInt16 turns Nothing into 0, so
        ' the count starts at 1. The counter is Int16 and overflows after 32767 updates.
        TslProgress.Tag = Convert.ToInt16(TslProgress.Tag) + 1
        ' The shown value follows the counter: with a maximum of 10, the first update
        ' gives 1 / 10 * 100 = 10 %. A maximum of 0 divides doubles by zero and gives
        ' Infinity or NaN instead of an error.
        TslProgress.Text = Math.Round(Convert.ToDouble(Convert.ToInt16(TslProgress.Tag)) / Convert.ToDouble(frm_MaxValue) * 100, 2).ToString & " %"
    End Sub
#End Region

#Region "TESTE"
    ''' <summary>
    ''' Fills the selection object with one fixed set of inputs, runs it, and appends the error
    ''' state, the point results, the sound and attenuation bands and the curve points to the text
    ''' file.
    ''' </summary>
    Private Sub ExecuteSelection_Click(sender As Object, e As System.EventArgs)

        Dim ExecuteSelection As New CLSopenAllObjects

        'Selecting fan
        ExecuteSelection.set_q = 3000
        ExecuteSelection.set_hs = 35.088
        ExecuteSelection.set_DLL = 1
        ExecuteSelection.set_SerieLinha = "RLD-Q"
        ExecuteSelection.set_Tamanho = "315"
        ExecuteSelection.set_FolderDB = "C:\SOLVEVIK"
        ExecuteSelection.set_SoundCalc = True
        ExecuteSelection.set_Sound = "B"
        ExecuteSelection.set_Att = "A"
        ExecuteSelection.set_arrangement = "3"
        ExecuteSelection.set_t = 11

        ' All setters above must run before this call, because every getter used below reads the
        ' results it produces.
        ExecuteSelection.ExecuteSelection()

        TXT("Erro number " & ExecuteSelection.Get_ErroNumber.ToString)
        TXT("Erro        " + ExecuteSelection.Get_Erro)
        TXT("Descrição   " + ExecuteSelection.Get_FanDesc)

        'Point's Results
        Dim dr_results As DataRow = ExecuteSelection.Get_result

        TXT("hs    Pr.est.(SE) mmca               " + Math.Round(dr_results("hs"), 1).ToString)
        TXT("HSST  Pr.est.(ST) mmca               " + Math.Round(dr_results("HSST"), 1).ToString)
        TXT("HT    Pr.total (SE) mmca             " + Math.Round(dr_results("HT"), 1).ToString)
        TXT("HTST  Pr.total (ST) mmca             " + Math.Round(dr_results("HTST"), 1).ToString)
        TXT("PABSE Potência absorvida (SE) cv     " + Math.Round(dr_results("PABSE"), 2).ToString)
        TXT("PABST Potência absorvida (ST) cv     " + Math.Round(dr_results("PABST"), 2).ToString)
        TXT("pb    Pressão barométrica mmHg       " + Math.Round(ExecuteSelection.Get_pb, 2).ToString)
        TXT("R2    Rotação RPM                    " + Math.Round(dr_results("R2"), 0).ToString)
        ' REND is held as a fraction and is scaled for display, so 0.7234 prints as 72.34.
        TXT("REND  Rendimento %                   " + Math.Round(dr_results("REND") * 100, 2).ToString)
        TXT("Ro    Densidade do fluído kg/m³      " + Math.Round(dr_results("Ro"), 3).ToString)
        TXT("rwa   Pressão sonora (XXXm) C.L. dBA " + Math.Round(dr_results("rwa"), 0).ToString)
        TXT("VD    Velocidade de descarga m/s     " + Math.Round(dr_results("VD"), 2).ToString)
        TXT("VP    Velocidade periférica m/s      " + Math.Round(dr_results("VP"), 2).ToString)
        TXT("-------------------------------------------")

        'Sound's Results
        Dim dr_SRow As DataRow = ExecuteSelection.Get_sound_row

        ' The eight octave bands, 63 Hz to 8000 Hz, are read by column name from the sound row, so
        ' a missing column throws here.
        TXT("HZ63    " & Math.Round(dr_SRow("HZ63"), 1).ToString)
        TXT("HZ125   " & Math.Round(dr_SRow("HZ125"), 1).ToString)
        TXT("HZ250   " & Math.Round(dr_SRow("HZ250"), 1).ToString)
        TXT("HZ500   " & Math.Round(dr_SRow("HZ500"), 1).ToString)
        TXT("HZ1000  " & Math.Round(dr_SRow("HZ1000"), 1).ToString)
        TXT("HZ2000  " & Math.Round(dr_SRow("HZ2000"), 1).ToString)
        TXT("HZ4000  " & Math.Round(dr_SRow("HZ4000"), 1).ToString)
        TXT("HZ8000  " & Math.Round(dr_SRow("HZ8000"), 1).ToString)
        TXT("-------------------------------------------")

        'Att's Results
        Dim dr_ARow As DataRow = ExecuteSelection.Get_att_row
        TXT("HZ63    " & Math.Round(dr_ARow("HZ63"), 1).ToString)
        TXT("HZ125   " & Math.Round(dr_ARow("HZ125"), 1).ToString)
        TXT("HZ250   " & Math.Round(dr_ARow("HZ250"), 1).ToString)
        TXT("HZ500   " & Math.Round(dr_ARow("HZ500"), 1).ToString)
        TXT("HZ1000  " & Math.Round(dr_ARow("HZ1000"), 1).ToString)
        TXT("HZ2000  " & Math.Round(dr_ARow("HZ2000"), 1).ToString)
        TXT("HZ4000  " & Math.Round(dr_ARow("HZ4000"), 1).ToString)
        TXT("HZ8000  " & Math.Round(dr_ARow("HZ8000"), 1).ToString)
        TXT("-------------------------------------------")

        ' Each curve column is 12 characters wide. Labels and values are right-aligned by padding
        ' them on the left to that width.
        Dim vazo As Int16 = 12
        Dim pests As Int16 = 12
        Dim ptotal As Int16 = 12
        Dim rend As Int16 = 12
        Dim vazoN As String = "Vazão"
        Dim pestsN As String = "Pr.est."
        Dim ptotalN As String = "Pr.total"
        Dim rendN As String = "Rendimento"

        ' The header pads with underscores. "Vazão" has 5 characters, so it gets 7 underscores,
        ' and "Rendimento" gets 2.
        TXT(StrDup(vazo - Len(vazoN), "_") & vazoN & _
            StrDup(pests - Len(pestsN), "_") & pestsN & _
            StrDup(ptotal - Len(ptotalN), "_") & ptotalN & _
            StrDup(rend - Len(rendN), "_") & rendN)
        For Each dr As DataRow In ExecuteSelection.Get_char_points.Rows
            Dim vazoV As String = Math.Round(dr("q"), 2).ToString
            Dim pestsV As String = Math.Round(dr("hs"), 2).ToString
            Dim ptotalV As String = Math.Round(dr("HT"), 2).ToString
            Dim rendV As String = Math.Round(dr("REND"), 2).ToString

            ' The rows pad with dots. A flow of 3000 becomes 8 dots followed by "3000". StrDup
            ' throws ArgumentException if a rounded value is longer than 12 characters, because
            ' the count goes negative.
            TXT(StrDup(vazo - Len(vazoV), ".") & vazoV & _
                StrDup(pests - Len(pestsV), ".") & pestsV & _
                StrDup(ptotal - Len(ptotalV), ".") & ptotalV & _
                StrDup(rend - Len(rendV), ".") & rendV)
        Next
    End Sub

    ''' <summary>
    ''' Opens the file in append mode on every call and closes it right away. Output from repeated
    ''' runs accumulates and is never overwritten.
    ''' </summary>
    Private Sub TXT(ByVal sb_text As String)

        Using sw As StreamWriter = New StreamWriter("C:\Users\tester\Desktop\SOLVEVIK_Teste_4.0.TXT", True)
            sw.WriteLine(sb_text)
        End Using

    End Sub

#End Region

#Region "REGISTER"
    Private Sub FRMregister_Click(sender As System.Object, e As System.EventArgs)
        ' The sender's Tag is passed unchanged to the register form's constructor through late
        ' binding.
        Dim myFRMregister As New FRMregister(sender.Tag)
        myFRMregister.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        myFRMregister.Dispose()
    End Sub
#End Region

#Region "MAINTENANCE / USEFUL FUNCTIONS / EXPORT CURVE IMPLUSE FAN"

    Private Sub Function_Click(sender As System.Object, e As System.EventArgs)
        ' The action is chosen from the sender's Tag. Any Tag other than 22 or 35 does nothing.
        Select Case sender.Tag
            Case 22 'Update Att FAN
                Dim lo_maintenance As New [Module].CLSmaintenance
                lo_maintenance.UpdateAtenuador()
            Case 35 'TORQUE
                Dim FanDesc As String = ""
                ' If the dictionary is Nothing or lacks "FanDesc", the exception is swallowed and
                ' the torque form opens with the selected fan's description.
                Try : FanDesc = Dictionary_String("FanDesc") : Catch ex As Exception : FanDesc = TBinfo_FanDesc.Text : End Try
                Dim myFRMtorque As New FRMtorque(FanDesc)
                myFRMtorque.ShowDialog()
                myFRMtorque.Dispose()
        End Select
    End Sub

    Private Sub ExportCurve_Click(sender As Object, e As System.EventArgs)
        Dim myFRMexportCurve As New FRMexportCurve
        myFRMexportCurve.ShowDialog()
        myFRMexportCurve.Dispose()
    End Sub

#End Region

#Region "SETS AND GETS"
    ''' <summary>
    ''' Write-only setters that store values in the form's frm_ fields without any checks.
    ''' </summary>
    Public WriteOnly Property Set_Flow As Double
        Set(ByVal value As Double)
            frm_Flow = value
        End Set
    End Property
    Public WriteOnly Property Set_Pressure As Double
        Set(ByVal value As Double)
            frm_Pressure = value
        End Set
    End Property
    Public WriteOnly Property Set_DLL As Boolean
        Set(ByVal value As Boolean)
            frm_DLL = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the Tag of the checked phase button as Int16. If neither button is checked, it
    ''' returns 0, which is boxed as Integer rather than Int16.
    ''' </summary>
    Public ReadOnly Property Get_phase() As Object
        Get
            Select Case True
                Case RB1F.Checked : Return Convert.ToInt16(RB1F.Tag)
                Case RB3F.Checked : Return Convert.ToInt16(RB3F.Tag)
                Case Else : Return 0
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Follows the same pattern as Get_phase for the frequency buttons: the checked button's Tag as
    ''' Int16, or 0 if neither is checked.
    ''' </summary>
    Public ReadOnly Property Get_hz() As Object
        Get
            Select Case True
                Case RB50.Checked : Return Convert.ToInt16(RB50.Tag)
                Case RB60.Checked : Return Convert.ToInt16(RB60.Tag)
                Case Else : Return 0
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Returns the combo box text as shown, which is an empty string when nothing is selected or
    ''' typed. The following getters behave the same way.
    ''' </summary>
    Public ReadOnly Property Get_arrangement() As Object
        Get
            Return CBarrangement.Text
        End Get
    End Property

    Public ReadOnly Property Get_tension() As Object
        Get
            Return CBtensao.Text
        End Get
    End Property

    Public ReadOnly Property Get_degree_protection() As Object
        Get
            Return CBgrauProtecao.Text
        End Get
    End Property

    Public ReadOnly Property Get_isolation() As Object
        Get
            Return CBisolamento.Text
        End Get
    End Property

    Public ReadOnly Property Get_brand() As Object
        Get
            Return CBmarcaMot.Text
        End Get
    End Property
#End Region

End Class
