' Captures installed printer names once, in the constructor, and returns that same snapshot
' through Get_PrintersList afterwards.
Imports System.Drawing.Printing


Public Class CLSprinter

    Private Property Cls_PrintersList As New List(Of String)
    Public ReadOnly Property Get_PrintersList()
        Get
            Return Cls_PrintersList
        End Get
    End Property


    Public Sub New()

        For Each Prt In PrinterSettings.InstalledPrinters

            Cls_PrintersList.Add(Prt.ToString)

        Next

    End Sub


End Class
