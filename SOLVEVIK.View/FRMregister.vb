' Shows one table in an editable grid and saves the user's changes back through a CLSmaintenance
' object. Which table is used depends on the form's Tag, which the constructor sets. The load and
' save methods are picked by name at run time as "GetTable_" or "EditTable_" followed by that Tag.
' EnableButtons switches between browse mode and edit mode, and the AddEdit flag records which
' mode is active. After saving or cancelling, the form returns to browse mode and reloads the
' table.
Imports System.Data
Imports SOLVEVIK.Module
Imports SOLVEVIK.Help
Imports SOLVEVIK.Values
Imports SOLVEVIK.Language


Public Class FRMregister
   '------------------------------------------------------------------------------------------
   Private tmp_ClassFRM As New CLSmaintenance
   ''' <summary>
   ''' Holds the table currently bound to the grid; BTSave_Click reads its pending changes from
   ''' here.
   ''' </summary>
   Private tmp_TableDGV As New DataTable
   Private tmp_SourceDGV As New BindingSource
   ''' <summary>
   ''' True while the grid is in edit mode; EnableButtons keeps it in step with the grid's ReadOnly
   ''' setting.
   ''' </summary>
   Private AddEdit As Boolean = False
   '------------------------------------------------------------------------------------------
   Private Sub EnableButtons(tmp_Enable As Boolean)
      ' Only buttons placed directly on the form are found here, not buttons inside containers.
      Dim tmp_ObjectButtons = Me.Controls.OfType(Of Button)()
      For Each tmp_Button In tmp_ObjectButtons
         Select Case tmp_Button.Name
            ' Save and Cancel are always in the opposite state to the other buttons, so True gives
            ' browse mode and False gives edit mode.
            Case "BTSave", "BTCancel"
               tmp_Button.Enabled = Not (tmp_Enable)
            Case Else
               tmp_Button.Enabled = tmp_Enable
         End Select
      Next

      DGVprincipal.ReadOnly = tmp_Enable
      DGVprincipal.AllowUserToAddRows = Not (tmp_Enable)
      DGVprincipal.AllowUserToDeleteRows = Not (tmp_Enable)
      AddEdit = Not (tmp_Enable)

   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub BTrefresh_Click(sender As Object, e As EventArgs) Handles BTrefresh.Click
      ' Clears the rows of the old table before it is replaced.
      If Not IsNothing(tmp_TableDGV) Then
         tmp_TableDGV.Clear()
      End If

      Try
         ' Me.Tag must match the suffix of a GetTable_ method on CLSmaintenance; for example, a
         ' Tag of 3 calls GetTable_3.
         tmp_TableDGV = CallByName(tmp_ClassFRM, "GetTable_" & Me.Tag.ToString, CallType.Method)
      Catch ex As Exception
         MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End Try

      ' Both the grid and the BindingSource are pointed at the new table object.
      DGVprincipal.DataSource = tmp_TableDGV
      tmp_SourceDGV.DataSource = tmp_TableDGV

      DGVprincipal.ClearSelection()

   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub DGVprincipal_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGVprincipal.CellFormatting
      Dim tmp_ColumnType As String

      tmp_ColumnType = DGVprincipal.Columns(e.ColumnIndex).GetType.ToString()

      Select Case tmp_ColumnType
         Case "System.Windows.Forms.DataGridViewCheckBoxColumn"
            ' DBNull is checked first because CBool cannot convert DBNull.
            If Not (IsDBNull(e.Value)) Then
               If (CBool(e.Value) = True) Then
                  e.CellStyle.BackColor = Color.Blue
               End If
            End If

      End Select
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub DGVprincipal_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DGVprincipal.RowValidating
      Dim tmp_ColumnType As String

      For i = 0 To DGVprincipal.Columns.Count - 1 Step 1
         tmp_ColumnType = DGVprincipal.Columns(i).GetType.ToString()

         Select Case tmp_ColumnType
            Case "System.Windows.Forms.DataGridViewCheckBoxColumn"
               ' Empty checkbox cells become False before a row is committed, so stored rows hold
               ' False instead of DBNull.
               If (IsDBNull(DGVprincipal.Rows(e.RowIndex).Cells(i).Value)) Then
                  DGVprincipal.Rows(e.RowIndex).Cells(i).Value = False
               End If
         End Select
      Next
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub DGVprincipal_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DGVprincipal.DataBindingComplete
      DGVprincipal.ClearSelection()
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub BTedit_Click(sender As Object, e As EventArgs) Handles BTedit.Click
      EnableButtons(False)
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub DGVprincipal_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVprincipal.CellClick
      Dim tmp_ColumnName As String

      If Not (AddEdit) Then
         Exit Sub
      End If

      tmp_ColumnName = DGVprincipal.Columns(e.ColumnIndex).Name

      Select Case tmp_ColumnName
         Case "SerieLinha"
         Case "Tamanho"
         Case "CircleFlange"
         Case "CircleFlangeRef"
      End Select
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub BTSave_Click(sender As Object, e As EventArgs) Handles BTSave.Click
      ' Only added, deleted and modified rows are passed on. GetChanges returns Nothing when there
      ' are no changes, and the ?. operator gives Nothing when the table itself is Nothing.
      tmp_ClassFRM.Set_TableTransfer = tmp_TableDGV?.GetChanges(DataRowState.Added Or DataRowState.Deleted Or DataRowState.Modified)

      Try
         ' The form returns to browse mode and reloads only when the EditTable_ method returns
         ' True. Otherwise it stays in edit mode and keeps the user's edits.
         If CallByName(tmp_ClassFRM, "EditTable_" & Me.Tag.ToString, CallType.Method) Then
            EnableButtons(True)
            BTrefresh_Click(Nothing, Nothing)
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End Try
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub BTcancel_Click(sender As Object, e As EventArgs) Handles BTCancel.Click
      EnableButtons(True)
      ' Reloading from the source throws away any edits that were not saved.
      BTrefresh_Click(Nothing, Nothing)
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub FRM_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
      ' The form stays on top only while the mouse pointer is over it.
      TopMost = True
   End Sub
   '------------------------------------------------------------------------------------------
   Private Sub FRM_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
      TopMost = False
   End Sub
   '------------------------------------------------------------------------------------------
   '------------------------------------------------------------------------------------------
   Public Sub New(ByVal new_Tag As Short)
      MyBase.New()

      InitializeComponent()
      ' The Tag must be set before BTrefresh_Click runs below, because the Tag chooses which table
      ' is loaded.
      Me.Tag = new_Tag
      '------------------------------------------------------------------------------
      'Textos dos objectos do form
      '------------------------------------------------------------------------------
      Dim tmp_OpenAllObjects As New CLSopenAllObjects
      Dim tmp_ObjectLook As New ObjectLookUp
      '-----------------------------------------------
      'Colocar a versao no Title
      tmp_ObjectLook.ControlReturn(Me, Language, Me.Name, , , " ( " + tmp_OpenAllObjects.str_Version + " )")
      '-----------------------------------------------

      'lanquage
      For Each tmp_Control As Control In Me.Controls
         tmp_ObjectLook.ControlReturn(tmp_Control, Language, Me.Name)
      Next

      EnableButtons(True)
      ' The data is loaded before the form is sized, because the height below reads the height of
      ' the first row.
      BTrefresh_Click(Nothing, Nothing)

      ' Starts from a fixed allowance of 212 and adds each column's width; for example, three
      ' columns of 100 give a width of 512.
      Dim largura As Int16 = 212

      'Adiciona a coluna ao xml se nova
      For k As Integer = 0 To DGVprincipal.Columns.Count - 1 Step 1
         tmp_ObjectLook.InitializeDataGridColumn(0, Me.Name, DGVprincipal.Columns(k).Name, DGVprincipal.Columns(k))
         largura += DGVprincipal.Columns(k).Width
      Next

      Me.Width = largura
      '------------------------------------------------------------------------------
      Me.Height = DGVprincipal.ColumnHeadersHeight +
                  If((DGVprincipal.Rows.Count = 0), DGVprincipal.ColumnHeadersHeight, DGVprincipal.Rows.Item(0).Height) * 20 + 58
      '------------------------------------------------------------------------------

      '------------------------------------------------------------------------------
      'Centro o form no monitor
      '------------------------------------------------------------------------------
      Dim tmp_X As Int32
      Dim tmp_Y As Int32
      ' Uses the working area of the screen that contains the form's current location.
      Dim PrimaryScreen As Drawing.Rectangle = Screen.FromPoint(Location).WorkingArea
      ' Integer division centres the form; for example, a form 512 wide on a working area 1920
      ' wide from Left 0 gets X = 704.
      tmp_X = PrimaryScreen.Left + ((PrimaryScreen.Width - Me.Width) \ 2)
      tmp_Y = PrimaryScreen.Top + ((PrimaryScreen.Height - Me.Height) \ 2)
      Me.Location = New Point(tmp_X, tmp_Y)
      '------------------------------------------------------------------------------
      '------------------------------------------------------------------------------

   End Sub
End Class
