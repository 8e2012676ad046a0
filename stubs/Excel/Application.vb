' Stand-in for Excel.Application (spreadsheet automation), reached only by the late-bound
' CreateObject("Excel.Application") calls in FRMselection.EditExport.vb and FRMexportCurve.vb. It keeps
' what they write (Workbooks.Add, Worksheets(1), Cells, Range(..).Value2, Value, Font.Bold,
' Interior.ColorIndex) and, when Visible is set True, writes every sheet as tab-separated text to
' <Personal folder>/SOLVEVIK_Excel/<yyyyMMdd_HHmmss_fff>.txt; FilePath names the file written.
<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks
    Public ReadOnly Property FilePath As String
    Private _visible As Boolean

    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            ' Setting Visible to True writes every sheet to a tab-separated text file here,
            ' whereas Excel shows its window and writes no file.
            If value Then WriteFile()
        End Set
    End Property

    Private Sub WriteFile()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "SOLVEVIK_Excel")
        Directory.CreateDirectory(folder)
        Dim text As New StringBuilder
        For Each book In Workbooks.Items
            For Each sheet In book.Sheets
                ' A blank line parts one sheet from the next.
                If text.Length > 0 Then text.AppendLine()
                sheet.AppendText(text)
            Next
        Next
        _FilePath = Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt")
        File.WriteAllText(_FilePath, text.ToString())
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Items As New List(Of Workbook)

    Public Function Add() As Workbook
        Dim book As New Workbook
        Items.Add(book)
        Return book
    End Function
End Class

Public Class Workbook
    ' A new workbook has one sheet; Worksheets counts from 1.
    Friend ReadOnly Sheets As New List(Of Worksheet) From {New Worksheet}

    Public Function Worksheets(index As Integer) As Worksheet
        Return Sheets(index - 1)
    End Function
End Class

Friend Class Cell
    Public Value As Object
    Public Bold As Boolean
    Public ColorIndex As Integer = -4142 ' no fill
End Class

Public Class Worksheet
    Private ReadOnly _cells As New Dictionary(Of Tuple(Of Integer, Integer), Cell)

    Public Function Cells(row As Integer, column As Integer) As Range
        Return New Range(Me, row, column, row, column)
    End Function

    Public Function Range(cell1 As Range, cell2 As Range) As Range
        Return New Range(Me, Math.Min(cell1.Top, cell2.Top), Math.Min(cell1.Left, cell2.Left),
                         Math.Max(cell1.Bottom, cell2.Bottom), Math.Max(cell1.Right, cell2.Right))
    End Function

    Friend Function GetCell(row As Integer, column As Integer, create As Boolean) As Cell
        Dim key = Tuple.Create(row, column)
        Dim found As Cell = Nothing
        If Not _cells.TryGetValue(key, found) AndAlso create Then
            found = New Cell
            _cells.Add(key, found)
        End If
        Return found
    End Function

    ' Rows 1 to the last filled row, columns 1 to the last filled column, tab between cells.
    Friend Sub AppendText(text As StringBuilder)
        Dim lastRow = 0, lastColumn = 0
        For Each pair In _cells
            If pair.Value.Value Is Nothing Then Continue For
            lastRow = Math.Max(lastRow, pair.Key.Item1)
            lastColumn = Math.Max(lastColumn, pair.Key.Item2)
        Next
        For r = 1 To lastRow
            For c = 1 To lastColumn
                If c > 1 Then text.Append(vbTab)
                Dim found = GetCell(r, c, False)
                If found IsNot Nothing Then
                    text.Append(Convert.ToString(found.Value, CultureInfo.CurrentCulture).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                End If
            Next
            text.AppendLine()
        Next
    End Sub
End Class

Public Class Range
    Private ReadOnly _sheet As Worksheet
    Friend ReadOnly Top, Left, Bottom, Right As Integer

    Friend Sub New(sheet As Worksheet, top As Integer, left As Integer, bottom As Integer, right As Integer)
        _sheet = sheet : Me.Top = top : Me.Left = left : Me.Bottom = bottom : Me.Right = right
    End Sub

    Friend Function AllCells() As IEnumerable(Of Cell)
        Dim list As New List(Of Cell)
        For r = Top To Bottom
            For c = Left To Right
                list.Add(_sheet.GetCell(r, c, True))
            Next
        Next
        Return list
    End Function

    Friend Function First() As Cell
        Return If(_sheet.GetCell(Top, Left, False), New Cell)
    End Function

    ' A 2-D array fills the range from its first element; cells beyond the array get #N/A.
    ' Any other value goes into every cell. Reading gives the first cell's value.
    Public Property Value2 As Object
        Get
            Return First().Value
        End Get
        Set(value As Object)
            Dim arr = TryCast(value, Array)
            For r = Top To Bottom
                For c = Left To Right
                    Dim target = _sheet.GetCell(r, c, True)
                    If arr Is Nothing OrElse arr.Rank <> 2 Then
                        target.Value = value
                    ElseIf r - Top < arr.GetLength(0) AndAlso c - Left < arr.GetLength(1) Then
                        target.Value = arr.GetValue(arr.GetLowerBound(0) + r - Top, arr.GetLowerBound(1) + c - Left)
                    Else
                        target.Value = "#N/A"
                    End If
                Next
            Next
        End Set
    End Property

    Public Property Value As Object
        Get
            ' In this stub Value reads and writes exactly as Value2 does, whereas Excel's Value
            ' gives date and currency cells as Date and Decimal.
            Return Value2
        End Get
        Set(value As Object)
            Value2 = value
        End Set
    End Property

    Public ReadOnly Property Font As New Font(Me)
    Public ReadOnly Property Interior As New Interior(Me)
End Class

Public Class Font
    Private ReadOnly _range As Range

    Friend Sub New(range As Range)
        _range = range
    End Sub

    Public Property Bold As Boolean
        Get
            ' When the range mixes bold and plain cells, this stub gives the first cell's setting,
            ' whereas Excel gives Null.
            Return _range.First().Bold
        End Get
        Set(value As Boolean)
            For Each target In _range.AllCells()
                target.Bold = value
            Next
        End Set
    End Property
End Class

Public Class Interior
    Private ReadOnly _range As Range

    Friend Sub New(range As Range)
        _range = range
    End Sub

    Public Property ColorIndex As Integer
        Get
            Return _range.First().ColorIndex
        End Get
        Set(value As Integer)
            For Each target In _range.AllCells()
                target.ColorIndex = value
            Next
        End Set
    End Property
End Class
