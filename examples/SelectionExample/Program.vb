Imports System.IO
Imports SOLVEVIK.View

''' <summary>
''' A calling program: runs a selection without a window (ExecuteSelection), or opens the
''' selection dialog (InitializeSelection, with --dialog) and prints what it returns.
''' Arguments: series size flow pressure catalogue-folder [arrangement, 3 when left out] [--dialog]
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        If args.Length < 5 Then
            Console.WriteLine("usage: SelectionExample series size flow[m3/h] pressure[mmH2O] catalogue-folder [arrangement] [--dialog]")
            Return 2
        End If
        Dim folder As String = args(4)
        Dim sel As New CLSopenAllObjects With {
            .set_SerieLinha = args(0), .set_Tamanho = args(1),
            .set_q = Double.Parse(args(2), Globalization.CultureInfo.InvariantCulture),
            .set_hs = Double.Parse(args(3), Globalization.CultureInfo.InvariantCulture),
            .set_hz = 60, .set_arrangement = If(args.Length > 5 AndAlso args(5) <> "--dialog", args(5), "3"), .set_FolderDB = folder,
            .set_SoundCalc = True, .set_Sound = "A", .set_Att = "A", .set_DLL = 1}

        If args.Contains("--dialog") Then
            ' InitializeSelection opens SOLVEVIK_DB.db and its settings folder C:\SOLVEVIK from the
            ' working folder, as the program does when it runs from its own folder.
            Directory.SetCurrentDirectory(folder)
            ' The form reads USERDOMAIN as Windows sets it.
            If Environment.GetEnvironmentVariable("USERDOMAIN") Is Nothing Then Environment.SetEnvironmentVariable("USERDOMAIN", Environment.MachineName)
            sel.InitializeSelection()
            Console.WriteLine("returned: " & sel.get_Import)
            If sel.get_Import Then
                Console.WriteLine("series: " & sel.get_serie)
                Console.WriteLine("phase {0}, Hz {1}, arrangement {2}, motor {3}, tension {4}", sel.get_phase, sel.get_hz, sel.get_arrangement, sel.get_motorType, sel.get_tension)
                Console.WriteLine("FanDesc: " & sel.Get_FanDesc)
                Console.WriteLine("q {0}, hs {1}, R2 {2}", sel.Get_q, sel.Get_hs, sel.Get_R2)
            End If
            Return 0
        End If

        ' ExecuteSelection opens folder & "\SOLVEVIK_DB.db" as one literal file name.
        Dim literal As String = folder & "\SOLVEVIK_DB.db"
        If Not File.Exists(literal) AndAlso File.Exists(Path.Combine(folder, "SOLVEVIK_DB.db")) Then
            File.Copy(Path.Combine(folder, "SOLVEVIK_DB.db"), literal)
        End If

        sel.ExecuteSelection()
        Console.WriteLine("error {0}: {1}", sel.Get_ErroNumber, sel.Get_Erro)
        If sel.Get_result Is Nothing Then Return 1
        Console.WriteLine("FanDesc: " & sel.Get_FanDesc)
        Dim result As DataRow = sel.Get_result
        For Each col As DataColumn In result.Table.Columns
            Console.WriteLine("  {0} = {1}", col.ColumnName, result(col))
        Next
        Dim points As DataTable = sel.Get_char_points
        Console.WriteLine("curve points: " & If(points Is Nothing, 0, points.Rows.Count))
        PrintRow("sound", sel.Get_sound_row)
        PrintRow("attenuation", sel.Get_att_row)
        Return 0
    End Function

    Private Sub PrintRow(title As String, row As DataRow)
        If row Is Nothing Then Console.WriteLine(title & ": none") : Return
        Console.WriteLine(title & ": " & String.Join(", ", From c As DataColumn In row.Table.Columns Select c.ColumnName & "=" & row(c).ToString))
    End Sub

End Module
