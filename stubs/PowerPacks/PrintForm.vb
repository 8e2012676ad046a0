' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, the component FRMcurve's
' designer creates as PrintFormSelection and fills with settings. Nothing prints through it (the
' print button uses CLSformPrinting), so it only keeps those settings.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DocumentName As String
        Public Property Form As Form
        Public Property PrintAction As PrintAction
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String
    End Class

End Namespace
