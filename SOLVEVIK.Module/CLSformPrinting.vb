' Prints a WinForms form by walking its control tree and redrawing each control with GDI+ on one
' PrintDocument page. Print first loads, from the configured database, the names of controls
' marked for printing and their x/y offsets into two dictionaries. It then sends the page to a
' preview dialog, a file or a printer. Each PrintPage event runs the recursive
' PrintControls/PrintControl pair, which draws only controls whose names are in those
' dictionaries, and PrintOneControl picks a drawing routine by control type. The shared font, pen
' and brush fields are reset for each control and read by the text helpers, so they must be set
' before PrintText or PrintTextDataGrid runs.
Imports SOLVEVIK.Values

Public Class CLSformPrinting
    Public Enum PrintTypeENum
        ToFile = 1
        Preview = 2
        Printer = 3
    End Enum
    Public Enum OrientationENum
        Portrait = 2
        Lanscape = 3
    End Enum
    Private Enum BoxENum
        None = 0
        Filled = 1
        Bordered = 2
    End Enum
    ''' <summary>
    ''' If left unset this is 0, which matches neither case in Print, so the document's default page
    ''' orientation stays in effect.
    ''' </summary>
    Public Cls_Orientation As OrientationENum
    ''' <summary>
    ''' Print selects on the literals 1, 2 and 3, and TextUnit compares this against
    ''' PrintTypeENum.Preview.
    ''' </summary>
    Public Cls_PrintType As Short = 2 '1=ToFile;2=Preview;3=Printer
    Public Cls_PrinterName As String = Nothing
    ''' <summary>
    ''' Offset in page units added to every control position; nested controls add each parent's
    ''' location and database offsets on top of it.
    ''' </summary>
    Public Cls_xform As Single = 0
    Public Cls_yForm As Single = 0
    ''' <summary>
    ''' Grid rows with index up to and including this value are printed; with 3, rows 0 to 3 are
    ''' drawn, four rows in all.
    ''' </summary>
    Public Cls_LineToPrint As Short 'Define the Line that has to be printed(in the DATAGridview)
    Private Cls_printFont As Font
    Private Cls_Pen As Pen
    Private Cls_PenBrush As Brush
    Private Cls_Brush As Brush
    Private Cls_f As Form
    ''' <summary>
    ''' Keyed by control Name and filled by Print; Cls_DicY must hold the same keys, because only
    ''' Cls_DicX is checked before both are read.
    ''' </summary>
    Private Cls_DicX As New Dictionary(Of String, Short)
    Private Cls_DicY As New Dictionary(Of String, Short)
    Private tmp_SQLcommand As New SqlClient.SqlCommand
    Private tmp_SQLitecommand As New SQLite.SQLiteCommand
    ''' <summary>
    ''' The form is only stored here and is read again on every PrintPage event.
    ''' </summary>
    Public Sub New(f As Form, LineToPrint As Short)
        Cls_f = f
        Cls_LineToPrint = LineToPrint
    End Sub

    ''' <summary>
    ''' Loads print positions, then builds the PrintDocument and routes it by Cls_PrintType; a value
    ''' other than 1, 2 or 3 builds the document but sends nothing anywhere.
    ''' </summary>
    Public Sub Print()

        'Read text and x,y position to Write the text
        '----------------------------------------------------------------------------
        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT ObjectName, XposToPrint, YposToPrint
FROM BREasyVent.T_ObjectsLanguages WITH(NOLOCK)
WHERE ToPrint = 1"
                For Each x As DataRow In Access.SelReaderSQL.SelDataTable(tmp_SQLcommand).Rows
                    ' Columns convert implicitly to String and Short; a duplicate ObjectName makes
                    ' Add throw, and this loop sits outside the Try below.
                    Cls_DicX.Add(x("ObjectName"), x("XposToPrint"))
                    Cls_DicY.Add(x("ObjectName"), x("YposToPrint"))
                Next
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "
SELECT ObjectName, XposToPrint, YposToPrint
FROM BREasyVent_T_ObjectsLanguages
WHERE ToPrint = 1"
                For Each x As DataRow In Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand).Rows
                    Cls_DicX.Add(x("ObjectName"), x("XposToPrint"))
                    Cls_DicY.Add(x("ObjectName"), x("YposToPrint"))
                Next
        End Select

        'Print the Form
        '------------------------------------------------------------
        Try
            Dim pd As New Drawing.Printing.PrintDocument
            pd.DocumentName = Cls_f.Text
            pd.PrinterSettings.PrinterName = Cls_PrinterName
            Select Case Cls_Orientation
                Case OrientationENum.Portrait
                    pd.DefaultPageSettings.Landscape = False
                Case OrientationENum.Lanscape
                    pd.DefaultPageSettings.Landscape = True
            End Select
            ' The handler draws the whole form in one call and never sets HasMorePages, so the
            ' output is a single page.
            AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
            Select Case Cls_PrintType
                Case 2 'Preview
                    Dim PrintPreviewDialog As New PrintPreviewDialog With {
                    .Document = pd,
                    .WindowState = FormWindowState.Maximized
                    }
                    ' The preview dialog raises PrintPage itself to render the page.
                    PrintPreviewDialog.ShowDialog()
                Case 1 'Printer to File
                    pd.PrinterSettings.PrintToFile = True
                    ' The output path is the Desktop folder under the user profile plus the form
                    ' caption; PrintToFile hands this name to the printer driver.
                    pd.PrinterSettings.PrintFileName = Environ("USERPROFILE") & "\Desktop\" & Cls_f.Text & ".PDF"
                    pd.Print()
                Case 3 'Printer
                    pd.Print()
            End Select
        Catch ex As Exception
            ' Errors from building or printing are shown as their full text in a message box
            ' instead of propagating.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the form from the Cls_xform/Cls_yForm offset, then, when IsTeste is set, overlays a
    ''' rotated, semi-transparent watermark string.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As Drawing.Printing.PrintPageEventArgs)

        PrintControls(Cls_f, ev, Cls_xform, Cls_yForm)

        'DESENHO PARA LINHAS DE TESTE
        '-----------------------------------------------------------------------------------------
        If IsTeste Then
            ' Moving the origin and rotating 60 degrees clockwise makes the string drawn at (0,0)
            ' run diagonally down the page.
            ev.Graphics.TranslateTransform(125 + 8, 0 + 8) ' +8 pq existe uma margem automática de 8 pixels
            ev.Graphics.RotateTransform(60)
            ' Alpha 75 out of 255 makes the black text translucent so the form stays readable
            ' underneath.
            ev.Graphics.DrawString("CURVA EM TESTE", New Font("Stencil", 95, FontStyle.Bold), New SolidBrush(Color.FromArgb(75, Color.Black)), 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Gives each named child listed in Cls_DicX its absolute position: the parent position plus
    ''' the child's Location plus its database offset. A child at Location (10,20) with offsets
    ''' (5,0) under a parent drawn at (100,50) lands at (115,70). Children with blank or unlisted
    ''' names are skipped along with all their descendants.
    ''' </summary>
    Private Sub PrintControls(c As Control, ev As System.Drawing.Printing.PrintPageEventArgs, x As Single, y As Single)

        For Each c1 As Control In c.Controls
            If Not String.IsNullOrWhiteSpace(c1.Name) Then
                If Cls_DicX.ContainsKey(c1.Name) Then
                    PrintControl(c, c1, ev, x + c1.Location.X + Cls_DicX(c1.Name), y + c1.Location.Y + Cls_DicY(c1.Name))
                End If
            End If
        Next

    End Sub

    Private Sub PrintControl(c_father As Control, c As Control, ev As System.Drawing.Printing.PrintPageEventArgs, x As Single, y As Single)

        ' Hidden controls end the branch here, so their children are not printed either.
        If c.Visible = False Then
            Exit Sub
        End If

        Select Case c.Name
            ' GBNoise itself is not drawn, but its children still are, because the recursion below
            ' runs for every visible control.
            Case "GBNoise"
        'do nothing
            Case Else
                PrintOneControl(c_father, c, ev, x, y)
        End Select

        ' Passes this control's own absolute position, so its children are placed relative to it.
        PrintControls(c, ev, x, y)
    End Sub

    ''' <summary>
    ''' Draws by exact runtime type name, so a subclass of a listed control has a different name,
    ''' matches no case and is not drawn.
    ''' </summary>
    Private Sub PrintOneControl(c_father As Control, c As Control, ev As System.Drawing.Printing.PrintPageEventArgs, x As Single, y As Single)
        Dim hAlign As HorizontalAlignment
        Dim totalHeight As Single
        Dim yPos As Single

        ' The font shrinks by 0.75 of its unit, so a size of 9 becomes 8.25.
        Cls_printFont = New Font(c.Font.Name, Convert.ToSingle(c.Font.Size - 0.75), c.Font.Style)
        Cls_Pen = New Pen(Color.Black)
        Cls_PenBrush = New SolidBrush(Color.Black)
        Cls_Brush = New SolidBrush(c.BackColor)

        Select Case c.GetType.ToString
            Case "System.Windows.Forms.TextBox"
                Dim tb As TextBox = CType(c, TextBox)
                PrintText(c, ev, x, 0, y, tb.TextAlign, True, BoxENum.Bordered)

            Case "System.Windows.Forms.ComboBox"
                ' ComboBoxes get a light grey fill in place of their back color, with left-aligned
                ' text.
                Cls_Brush = New SolidBrush(Color.LightGray)
                PrintText(c, ev, x, 0, y, HorizontalAlignment.Left, True, BoxENum.Filled)

            Case "System.Windows.Forms.Label"
                ' Only the horizontal part of the nine ContentAlignment values is kept; PrintText
                ' always centres vertically here.
                Select Case CType(c, Label).TextAlign
                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                        hAlign = HorizontalAlignment.Left
                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                        hAlign = HorizontalAlignment.Center
                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                        hAlign = HorizontalAlignment.Right
                End Select
                Cls_PenBrush = New SolidBrush(c.ForeColor)
                PrintText(c, ev, x, 0, y, hAlign, True, BoxENum.Filled)

            Case "System.Windows.Forms.CheckBox"
                Dim boxSize As Single = Cls_printFont.GetHeight(ev.Graphics)
                ' The square's side equals the font line height and it is shifted down by a third
                ' of the spare height using integer division: with a height of 24 and a box of
                ' 13.8, 10.2 rounds to 10, and 10 \ 3 = 3.
                ev.Graphics.DrawRectangle(Cls_Pen, x, y + (c.Height - boxSize) \ 3, boxSize, boxSize)
                If CType(c, CheckBox).Checked Then
                    Dim margin As Single = 3
                    ' Two diagonals inset by 3 units form an X inside the box when it is checked.
                    Dim line1 As PointF() = {New PointF(x + margin, y + margin + (c.Height - boxSize) \ 3), New PointF(x + boxSize - margin, y + boxSize - margin + (c.Height - boxSize) \ 3)}
                    ev.Graphics.DrawLines(Cls_Pen, line1)
                    Dim line2 As PointF() = {New PointF(x + boxSize - margin, y + margin + (c.Height - boxSize) \ 3), New PointF(x + margin, y + boxSize - margin + (c.Height - boxSize) \ 3)}
                    ev.Graphics.DrawLines(Cls_Pen, line2)
                End If
                ' The text starts 1.4 box widths to the right, and its width is reduced by the
                ' same amount so the rectangle ends at the control's right edge; it is raised 2
                ' units.
                PrintText(c, ev, x + boxSize * 1.4, -boxSize * 1.4, y - 2, HorizontalAlignment.Left, True, BoxENum.Filled)

            Case "System.Windows.Forms.RadioButton"
                Dim circleSize As Single = Cls_printFont.GetHeight(ev.Graphics)
                ' White fill first, so the page or parent background does not show inside the
                ' circle.
                ev.Graphics.FillEllipse(Brushes.White, x, y, circleSize, circleSize)
                ev.Graphics.DrawEllipse(Cls_Pen, x, y, circleSize, circleSize)
                If CType(c, RadioButton).Checked Then
                    Dim margin As Single = 3
                    ev.Graphics.FillEllipse(Brushes.Black, x + margin, y + margin, circleSize - margin - margin, circleSize - margin - margin)
                End If
                PrintText(c, ev, x + circleSize * 1.4, 0, y - 2, HorizontalAlignment.Left, True, BoxENum.None)

            Case "System.Windows.Forms.GroupBox", "System.Windows.Forms.Panel"
                ' White containers get a silver border only; others are filled with their
                ' BackColor, and vCentering False places the caption 2 units below the top.
                If c.BackColor = Color.White Then
                    Cls_Pen = New Pen(Color.Silver)
                    PrintText(c, ev, x, 0, y, HorizontalAlignment.Left, False, BoxENum.Bordered)
                Else
                    PrintText(c, ev, x, 0, y, HorizontalAlignment.Left, False, BoxENum.Filled)
                End If

            Case "System.Windows.Forms.PictureBox"
                Dim pb As PictureBox = CType(c, PictureBox)
                ' Draws BackgroundImage, not Image, stretched to the control's size.
                ev.Graphics.DrawImage(pb.BackgroundImage, x, y, c.Width, c.Height)

            Case "System.Windows.Forms.DataGridView"
                ' The grid is found again among the parent's children by name, and its members are
                ' reached late-bound through Object.
                For Each ctrl As Object In c_father.Controls
                    If Not ctrl.Name = c.Name Then Continue For

                    Dim xPos As Single = x
                    'Header
                    For Each col As Object In ctrl.Columns
                        ' Each visible column's header is filled with its style back color and
                        ' outlined in silver; with widths 80 and 120 the cells start at x and
                        ' x+80.
                        If col.Visible Then
                            Cls_Brush = New SolidBrush(col.HeaderCell.Style.BackColor)
                            ev.Graphics.FillRectangle(Cls_Brush, xPos, y, col.Width, col.HeaderCell.Size.Height)
                            Cls_Pen = New Pen(Color.Silver)
                            ev.Graphics.DrawRectangle(Cls_Pen, xPos, y, col.Width, col.HeaderCell.Size.Height)
                            PrintTextDataGrid(col.HeaderText, ev, xPos, y, col.Width, col.HeaderCell.Size.Height, col.DefaultCellStyle.Alignment, Nothing)
                            xPos += col.Width
                            ' The header height comes from the last visible column, and
                            ' totalHeight starts from it.
                            yPos = col.HeaderCell.Size.Height
                        End If
                    Next

                    totalHeight = yPos
                    xPos = x
                    ' Rows begin below the header: a header of 23 under a grid at y 300 puts the
                    ' first row at 323.
                    yPos += y
                    'Rows
                    For Each row As Object In ctrl.Rows
                        If row.Index > Cls_LineToPrint Then Exit For

                        ' Even-indexed rows are white and odd ones light grey, giving alternating
                        ' bands.
                        If row.Index Mod 2 = 0 Then
                            Cls_Brush = New SolidBrush(Color.White)
                        Else
                            Cls_Brush = New SolidBrush(Color.LightGray)
                        End If

                        For Each col As Object In ctrl.Columns
                            If col.Visible Then
                                ev.Graphics.FillRectangle(Cls_Brush, xPos, yPos, col.Width, row.Height)
                                Cls_Pen = New Pen(Color.Silver)
                                ev.Graphics.DrawRectangle(Cls_Pen, xPos, yPos, col.Width, row.Height)
                                ' DBNull cells are passed as Nothing; the column's Format picks
                                ' the rounding branch in PrintTextDataGrid.
                                PrintTextDataGrid(IIf(IsDBNull(row.Cells(col.Name).Value), Nothing, row.Cells(col.Name).Value), ev, xPos, yPos, col.Width, row.Height, col.DefaultCellStyle.Alignment, col.DefaultCellStyle.Format)
                                xPos += col.Width
                            End If
                        Next

                        xPos = x
                        yPos += row.Height
                        totalHeight += row.height
                    Next
                Next

                Cls_Pen = New Pen(Color.Black)
                ' The black frame spans the header plus the printed rows in height and the
                ' control's full width.
                ev.Graphics.DrawRectangle(Cls_Pen, x, y, c.Width, totalHeight)

            Case "System.Windows.Forms.DataVisualization.Charting.Chart"
                ' The chart is rendered into an off-screen bitmap of its own size, then drawn
                ' scaled into its area.
                Dim Bmp As Drawing.Bitmap = New Drawing.Bitmap(c.Width, c.Height)
                c.DrawToBitmap(Bmp, c.DisplayRectangle)
                ev.Graphics.DrawImage(Bmp, x, y, c.Width, c.Height)
        End Select

    End Sub

    ''' <summary>
    ''' Like PrintText but for one grid cell: the box is given explicitly, text is centred
    ''' vertically by font height, and N0, N1 and N2 formats are rounded before drawing.
    ''' </summary>
    Private Sub PrintTextDataGrid(text As String, ev As System.Drawing.Printing.PrintPageEventArgs, x As Single, y As Single, width As Single, height As Single, hAlignment As System.Drawing.ContentAlignment, format As String)

        Dim sf As New StringFormat
        Dim r As New RectangleF

        r.X = x
        r.Y = y
        r.Width = width
        r.Height = height

        Dim stringHeight As Single = Cls_printFont.GetHeight(ev.Graphics)
        ' A cell 22 high with a font height of 12 moves the text down 5.
        Dim yMove As Single = (r.Height - stringHeight) / 2
        r.Y = r.Y + yMove

        Select Case hAlignment
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                sf.Alignment = StringAlignment.Near
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                sf.Alignment = StringAlignment.Center
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                sf.Alignment = StringAlignment.Far
        End Select


        Dim state As Drawing2D.GraphicsState = TextUnit(ev)
        Select Case format
            Case "N0"
                If CDbl(text) = 0 Then
                    ev.Graphics.DrawString("0", Cls_printFont, Cls_PenBrush, r, sf)
                Else
                    ' Math.Round on a Decimal rounds halves to even by default, so 2.5 gives 2 and
                    ' 3.5 gives 4.
                    Dim d As Decimal = Math.Round(Convert.ToDecimal(text), 0)
                    ev.Graphics.DrawString(d, Cls_printFont, Cls_PenBrush, r, sf)
                End If
            Case "N1"
                If CDbl(text) = 0 Then
                    ' Zero is written as a literal with a comma separator; other values use "#.0"
                    ' in the current culture, so 0.46 rounds to 0.5 and prints without a leading
                    ' zero.
                    ev.Graphics.DrawString("0,0", Cls_printFont, Cls_PenBrush, r, sf)
                Else
                    Dim d As Decimal = Math.Round(Convert.ToDecimal(text), 1)
                    ev.Graphics.DrawString(d.ToString("#.0"), Cls_printFont, Cls_PenBrush, r, sf)
                End If
            Case "N2"
                If CDbl(text) = 0 Then
                    ev.Graphics.DrawString("0,00", Cls_printFont, Cls_PenBrush, r, sf)
                Else
                    Dim d As Decimal = Math.Round(Convert.ToDecimal(text), 2)
                    ev.Graphics.DrawString(d.ToString("#.00"), Cls_printFont, Cls_PenBrush, r, sf)
                End If
            Case Else
                ev.Graphics.DrawString(text, Cls_printFont, Cls_PenBrush, r, sf)
        End Select
        ' Restores the transform and page unit that TextUnit may have changed, so shapes drawn
        ' afterwards keep the page's units.
        ev.Graphics.Restore(state)

    End Sub

    ''' <summary>
    ''' Draws a control's Text in a rectangle of the control's size at (x,y). x_move widens or
    ''' narrows it, box chooses fill, border or neither using the shared brush and pen, and
    ''' vCentering chooses between centring by font height and a fixed 2-unit drop.
    ''' </summary>
    Private Sub PrintText(c As Control, ev As System.Drawing.Printing.PrintPageEventArgs, x As Single, x_move As Single, y As Single, hAlignment As System.Windows.Forms.HorizontalAlignment, vCentering As Boolean, box As BoxENum)

        Dim sf As New StringFormat
        Dim r As New RectangleF

        'Define String position
        '--------------------------------
        r.X = x
        r.Y = y
        r.Width = c.Width + x_move
        r.Height = c.Height

        'Filled or bordered rectangule?
        '-----------------------------
        Select Case box
            Case BoxENum.Filled
                ev.Graphics.FillRectangle(Cls_Brush, r.X, r.Y, r.Width, r.Height)
            Case BoxENum.Bordered
                ' Uses the current Cls_Pen, which is silver for white containers and black
                ' otherwise.
                ev.Graphics.DrawRectangle(Cls_Pen, r.X, r.Y, r.Width, r.Height)
            Case BoxENum.None
        'Do nothing
        End Select

        'Centering the text vertically?
        '------------------------------
        If vCentering Then
            Dim stringHeight As Single = Cls_printFont.GetHeight(ev.Graphics)
            Dim yMove As Single = (r.Height - stringHeight) / 2
            r.Y = r.Y + yMove
        Else
            r.Y = r.Y + 2
        End If

        'Text Alignment
        '--------------------
        Select Case hAlignment
            Case HorizontalAlignment.Left
                sf.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center
                sf.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right
                sf.Alignment = StringAlignment.Far
        End Select

        ' Text is drawn between TextUnit and Restore, so the Mono unit change affects only this
        ' string.
        Dim state As Drawing2D.GraphicsState = TextUnit(ev)
        ev.Graphics.DrawString(c.Text, Cls_printFont, Cls_PenBrush, r, sf)
        ev.Graphics.Restore(state)

    End Sub

    ''' <summary>
    ''' Mono's printer Graphics draws text in points whatever the page unit, while shapes follow
    ''' the page unit (1/100 inch). There the text is drawn in points scaled to 1/100 inch, so it
    ''' lands in its layout rectangle; the preview draws right and is left as it is. The caller
    ''' restores the returned state after drawing.
    ''' </summary>
    Private Function TextUnit(ev As System.Drawing.Printing.PrintPageEventArgs) As Drawing2D.GraphicsState
        TextUnit = ev.Graphics.Save()
        ' The Mono.Runtime type exists only under Mono, so on other runtimes, and in preview, the
        ' graphics are left untouched.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Cls_PrintType <> PrintTypeENum.Preview Then
            ev.Graphics.PageUnit = GraphicsUnit.Point
            ' 0.72 converts points to hundredths of an inch (72 points per inch over 100 units),
            ' and Append applies it after the existing transform.
            ev.Graphics.ScaleTransform(0.72F, 0.72F, Drawing2D.MatrixOrder.Append)
        End If
    End Function
End Class
