<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRMcurve
    Inherits System.Windows.Forms.Form

#Region " Attributes "

#Region "Temporary Variables"
    '{ PRIVATE tmp_ClassFRM            .: CLScurve ; Class with all methods and properties of this form
    '{ PRIVATE tmp_TableDGVsoundPower  .: Datatable: Used in DGVsoundPower.DataSource
    '{ PRIVATE tmp_TableDGVattenuationManta .: Datatable: Used in DGVmanta.DataSource
    '{ PRIVATE tmp_TableChartCurve     .: Datatable: Used in CurveChart.DataSource

    Private tmp_TableChartCurve As DataTable


    ''' <summary>
    ''' Any code that finds an item by these names depends on these exact strings.
    ''' </summary>
    Private Const tmp_TemporarySeriesX As String = "temporaryX"
    Private Const tmp_TemporarySeriesY As String = "temporaryY"

    '}

#End Region

#Region "Session Variables"
    '{ PRIVATE _Dictionary_Int16       .: Private variable with a PUBLIC property
    '{ PRIVATE _Dictionary_String      .: Private variable with a PUBLIC property
    '{ PRIVATE _Dictionary_Decimal     .: Private variable with a PUBLIC property
    '{ PRIVATE _Dictionary_Double      .: Private variable with a PUBLIC property

    '}
#End Region
#End Region


#Region "Designer"

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle and child controls even if
        ' disposing the components throws.
        Try
            ' disposing is False when called from the finalizer, and other managed objects must
            ' not be touched then, so components is only disposed on an explicit Dispose. It stays
            ' Nothing when the designer added no components, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbGraph_hs As System.Windows.Forms.Label
    Friend WithEvents LbGraph_ht As System.Windows.Forms.Label
    Friend WithEvents LbGraph_REND As System.Windows.Forms.Label

#End Region

End Class
