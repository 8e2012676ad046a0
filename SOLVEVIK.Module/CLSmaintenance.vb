' Rebuilds a flattened attenuator table from item metadata, and reads and writes four lookup
' tables: T_Potencia, T_Rotacao, T_DiamRotor and T_TamanhoRef. The GetTable_28 to GetTable_31
' methods return those tables for display. To save edits, a caller first hands over an edited
' DataTable through Set_TableTransfer and then calls the matching EditTable_N method. That method
' turns each row's RowState into an INSERT, UPDATE or DELETE inside a TransactionScope. Every
' method reuses the single shared command object, so calls must not overlap. Write failures show
' localized message 51 and return False.
Imports System.Transactions
Imports System.Windows.Forms

Public Class CLSmaintenance

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Holds the edited rows handed in by Set_TableTransfer and read by every EditTable_N method.
    ''' It is neither cleared nor accepted here, so the rows keep whatever RowState the caller left
    ''' them in.
    ''' </summary>
    Private _Cls_TableTransfer As DataTable
   ''' <summary>
   ''' One command object shared by every method. Each method clears its parameters and replaces its
   ''' text before executing, so leftovers from an earlier call are never reused.
   ''' </summary>
   Private tmp_SQLcommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
#Enable Warning IDE1006 ' Estilos de Nomenclatura

#Region "Friend"
    ''' <summary>
    ''' Private accessor through which the EditTable_N methods read the handed-in table; writes
    ''' arrive only through Set_TableTransfer.
    ''' </summary>
    Private Property Cls_TableTransfer() As DataTable
        Get
            Return _Cls_TableTransfer
        End Get
        Set(ByVal value As DataTable)
            _Cls_TableTransfer = value
        End Set
    End Property

#End Region

#Region "Public"
    ''' <summary>
    ''' Replaces the whole attenuator table with a fresh projection of the metadata answers. It
    ''' returns True only when the insert added at least one row and SetEditTable succeeded.
    ''' </summary>
    Public Function UpdateAtenuador() As Boolean
        Dim Cls_LookUp As New ObjectLookUp
        Dim ModBanco As String = "BREasyVent"
        Dim ModBancoTabela As String = "T_Atenuador"

        Try
            ' The delete and the insert run in the same scope. If the scope is left without
            ' Complete, enlisted work is undone, so a failed refill does not leave the table
            ' emptied.
            Using tmp_Transaction As New TransactionScope
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.CommandText = "DELETE FROM BREasyVent.T_Atenuador"
                SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand)

                ' The inner query gathers one row per item, metadata code and answer for items
                ' whose project type is 277. PIVOT then turns codes 757 to 763 into columns, and
                ' MAX picks the answer for each code. The yes/no style answers become 1 or 0, 'NÃO
                ' APLICADO' becomes NULL, and spaces are stripped, so an answer of '12 A' is
                ' stored as '12A'. Items with no matching SISTitens row are dropped by the inner
                ' join. A non-numeric answer makes the CAST fail, which raises an error and ends
                ' in the Catch.
                tmp_SQLcommand.CommandText = "
INSERT INTO BREasyVent.T_Atenuador (CodItem, Descricao, CircleFlange, Padrao, Aspiracao, LG, dn, SerieLinha, Tamanho)
SELECT G1.CodItem, G2.Descricao,
	CAST(G1.[757] AS SMALLINT),
	CASE WHEN G1.[758] = 'SIM' THEN 1 ELSE 0 END,
	CASE WHEN G1.[759] = 'ASPIRAÇÃO' THEN 1 ELSE 0 END,
	CAST(G1.[760] AS SMALLINT),
	CASE WHEN G1.[761] = 'NÃO APLICADO' THEN NULL ELSE CAST(G1.[761] AS SMALLINT) END,
	CASE WHEN G1.[762] = 'NÃO APLICADO' THEN NULL ELSE REPLACE(G1.[762],' ','') END,
	CASE WHEN G1.[763] = 'NÃO APLICADO' THEN NULL ELSE REPLACE(G1.[763],' ','') END
FROM (	SELECT F1.CodItem, F2.CodigoMetDad, F3.MetDadResp
		FROM BReng.T_Itens AS F1 WITH(NOLOCK)
			INNER JOIN BReng.T_ItensMetDads AS F2 WITH(NOLOCK)
				ON F1.CodItem = F2.CodItem
			INNER JOIN BReng.T_MetDadsResps AS F3 WITH(NOLOCK)
				ON F2.CodigoMetDadResp = F3.CodigoMetDadResp
		WHERE F1.CodigoTipoItemProj = 277) AS MetDad
		PIVOT (MAX(MetDadResp) FOR CodigoMetDad IN ([757], [758], [759], [760], [761], [762], [763])) AS G1
	INNER JOIN dbo.SISTitens AS G2 WITH(NOLOCK)
		ON G1.CodItem = G2.CodItem"

                ' Zero inserted rows counts as failure. The exception skips Complete, so the
                ' earlier DELETE does not persist and an empty source cannot wipe the table.
                If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
                    Throw New Exception
                End If

                ' Unlike the EditTable_N methods, this method checks the result of SetEditTable
                ' and aborts the whole refresh if it returns False.
                If Not Cls_LookUp.SetEditTable("IndexZenvoTo", ModBanco, ModBancoTabela) Then
                    Throw New Exception
                End If

                ' Complete is reached only after both the insert and SetEditTable have succeeded.
                tmp_Transaction.Complete()
            End Using
        Catch ex As Exception
            ' The exception detail is discarded; the user sees only text 51 in the current
            ' language.
            MessageBox.Show(Cls_LookUp.GetText(51, SOLVEVIK.Values.Variables.Language), "Northwind Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing unless the connection type is "SQL" (case-insensitive), so callers must
    ''' check for Nothing. Rows with Potencia of zero or less are left out.
    ''' </summary>
    Public Function GetTable_28() As DataTable
        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT Potencia, PotenciaKWref
FROM BRlst.T_Potencia WITH(NOLOCK)
WHERE Potencia > 0
ORDER BY Potencia"
                ' Clears parameters that an earlier EditTable_N call may have left on the shared
                ' command.
                tmp_SQLcommand.Parameters.Clear()
                Return SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' This table is not filtered and is sorted by the RotacaoPOR text rather than by the key.
    ''' </summary>
    Public Function GetTable_29() As DataTable
        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT Rotacao, RotacaoPOR, RotacaoENG, RotacaoESP
FROM BRlst.T_Rotacao WITH(NOLOCK)
ORDER BY RotacaoPOR"
                tmp_SQLcommand.Parameters.Clear()
                Return SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Sorted by the DiamRotorDesc text; returns Nothing for any non-"SQL" connection type.
    ''' </summary>
    Public Function GetTable_30() As DataTable
        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT DiamRotor, DiamRotorDesc
FROM BRlst.T_DiamRotor WITH(NOLOCK)
ORDER BY DiamRotorDesc"
                tmp_SQLcommand.Parameters.Clear()
                Return SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Else
                Return Nothing
        End Select
    End Function

   ''' <summary>
   ''' Like GetTable_28, this excludes values of zero or less and sorts numerically.
   ''' </summary>
   Public Function GetTable_31() As DataTable
      Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper
         Case "SQL"
            tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT TamanhoRef
FROM BRlst.T_TamanhoRef WITH(NOLOCK)
WHERE TamanhoRef > 0
ORDER BY TamanhoRef"
            tmp_SQLcommand.Parameters.Clear()
            Return SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

         Case Else
            Return Nothing
      End Select
   End Function

   ''' <summary>
   ''' Writes the pending row changes of the handed-in table to T_Potencia as one transaction, using
   ''' Potencia as the key. It returns False if any statement fails or affects no rows.
   ''' </summary>
   Public Function EditTable_28() As Boolean
      Dim Cls_LookUp As New ObjectLookUp
      Dim ModBanco As String = "BRlst"
      Dim ModBancoTabela As String = "T_Potencia"
      Dim TableRows As IEnumerator

      Try
         Using tmp_Transaction As New TransactionScope
            ' With no table handed in, nothing is written and SetEditTable is skipped, yet the
            ' scope still completes and the method returns True.
            If Not IsNothing(Cls_TableTransfer) Then
               Try
                  ' Walks every row in the collection; only the Added, Modified and Deleted states
                  ' select a statement below.
                  TableRows = Cls_TableTransfer.Rows.GetEnumerator
                  While TableRows.MoveNext
                     Dim tmp_Row As DataRow = TableRows.Current
                     tmp_SQLcommand.Parameters.Clear()
                     Select Case tmp_Row.RowState
                        Case DataRowState.Added
                           tmp_SQLcommand.CommandText = "INSERT INTO " & ModBanco & "." & ModBancoTabela & " (Potencia, PotenciaKWref) VALUES (@Potencia, @PotenciaKWref)"
                           tmp_SQLcommand.Parameters.Add("@Potencia", SqlDbType.Float).Value = tmp_Row("Potencia")
                           tmp_SQLcommand.Parameters.Add("@PotenciaKWref", SqlDbType.Float).Value = tmp_Row("PotenciaKWref")

                        Case DataRowState.Modified
                           ' The WHERE clause uses the original Potencia so that an edited key
                           ' still finds its row. For example, changing 1.5 to 2 updates the row
                           ' where Potencia = 1.5.
                           tmp_SQLcommand.CommandText = "UPDATE " & ModBanco & "." & ModBancoTabela & " SET Potencia = @Potencia, PotenciaKWref = @PotenciaKWref WHERE Potencia = @PotenciaOld"
                           tmp_SQLcommand.Parameters.Add("@Potencia", SqlDbType.Float).Value = tmp_Row("Potencia")
                           tmp_SQLcommand.Parameters.Add("@PotenciaKWref", SqlDbType.Float).Value = tmp_Row("PotenciaKWref")
                           tmp_SQLcommand.Parameters.Add("@PotenciaOld", SqlDbType.Float).Value = tmp_Row("Potencia", DataRowVersion.Original)

                        Case DataRowState.Deleted
                           tmp_SQLcommand.CommandText = "DELETE FROM " & ModBanco & "." & ModBancoTabela & " WHERE Potencia = @Potencia"
                           ' A deleted row only exposes its Original version; reading the current
                           ' value would throw.
                           tmp_SQLcommand.Parameters.Add("@Potencia", SqlDbType.Float).Value = tmp_Row("Potencia", DataRowVersion.Original)

                     End Select

                     ' An affected count of zero, such as an update or delete whose key no longer
                     ' exists, aborts the whole batch, and nothing in the scope is kept.
                     If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
                        Throw New Exception
                     End If
                  End While
               Finally
                  ' The Finally disposes the row enumerator when it supports IDisposable, even
                  ' when a statement throws mid-loop.
                  If TypeOf TableRows Is IDisposable Then
                     TryCast(TableRows, IDisposable).Dispose()
                  End If
               End Try
               ' The result of SetEditTable is ignored here, so its failure does not stop the
               ' commit.
               Cls_LookUp.SetEditTable("IndexZenvoTo", ModBanco, ModBancoTabela)
            End If

            ' Reached only when every row statement affected at least one row.
            tmp_Transaction.Complete()
         End Using
      Catch ex As Exception
         MessageBox.Show(Cls_LookUp.GetText(51, SOLVEVIK.Values.Variables.Language), "Northwind Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
         Return False
      End Try

      Return True
   End Function

   ''' <summary>
   ''' Same flow as EditTable_28, applied to T_Rotacao with Rotacao as the key.
   ''' </summary>
   Public Function EditTable_29() As Boolean
      Dim Cls_LookUp As New ObjectLookUp
      Dim ModBanco As String = "BRlst"
      Dim ModBancoTabela As String = "T_Rotacao"
      Dim TableRows As IEnumerator

      Try
         Using tmp_Transaction As New TransactionScope
            If Not IsNothing(Cls_TableTransfer) Then
               Try
                  TableRows = Cls_TableTransfer.Rows.GetEnumerator
                  While TableRows.MoveNext
                     Dim tmp_Row As DataRow = TableRows.Current
                     tmp_SQLcommand.Parameters.Clear()
                     Select Case tmp_Row.RowState
                        Case DataRowState.Added
                           tmp_SQLcommand.CommandText = "INSERT INTO " & ModBanco & "." & ModBancoTabela & " (Rotacao, RotacaoPOR, RotacaoENG, RotacaoESP) VALUES (@Rotacao, @RotacaoPOR, @RotacaoENG, @RotacaoESP)"
                           ' Rotacao is sent as a one-character value and the three language texts
                           ' as up to 20 characters; SqlClient cuts longer strings to the declared
                           ' size.
                           tmp_SQLcommand.Parameters.Add("@Rotacao", SqlDbType.NVarChar, 1).Value = tmp_Row("Rotacao")
                           tmp_SQLcommand.Parameters.Add("@RotacaoPOR", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoPOR")
                           tmp_SQLcommand.Parameters.Add("@RotacaoENG", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoENG")
                           tmp_SQLcommand.Parameters.Add("@RotacaoESP", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoESP")

                        Case DataRowState.Modified
                           tmp_SQLcommand.CommandText = "UPDATE " & ModBanco & "." & ModBancoTabela & " SET Rotacao = @Rotacao, RotacaoPOR = @RotacaoPOR, RotacaoENG = @RotacaoENG, RotacaoESP = @RotacaoESP WHERE Rotacao = @RotacaoOld"
                           tmp_SQLcommand.Parameters.Add("@Rotacao", SqlDbType.NVarChar, 1).Value = tmp_Row("Rotacao")
                           tmp_SQLcommand.Parameters.Add("@RotacaoPOR", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoPOR")
                           tmp_SQLcommand.Parameters.Add("@RotacaoENG", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoENG")
                           tmp_SQLcommand.Parameters.Add("@RotacaoESP", SqlDbType.NVarChar, 20).Value = tmp_Row("RotacaoESP")
                           ' The original key value locates the row even when Rotacao itself was
                           ' changed.
                           tmp_SQLcommand.Parameters.Add("@RotacaoOld", SqlDbType.NVarChar, 1).Value = tmp_Row("Rotacao", DataRowVersion.Original)

                        Case DataRowState.Deleted
                           tmp_SQLcommand.CommandText = "DELETE FROM " & ModBanco & "." & ModBancoTabela & " WHERE Rotacao = @Rotacao"
                           ' Deleted rows are matched by their original key, the only version
                           ' still readable.
                           tmp_SQLcommand.Parameters.Add("@Rotacao", SqlDbType.NVarChar, 1).Value = tmp_Row("Rotacao", DataRowVersion.Original)

                     End Select

                     If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
                        Throw New Exception
                     End If
                  End While
               Finally
                  If TypeOf TableRows Is IDisposable Then
                     TryCast(TableRows, IDisposable).Dispose()
                  End If
               End Try
               ' As in the other edit methods, the result of SetEditTable is not checked.
               Cls_LookUp.SetEditTable("IndexZenvoTo", ModBanco, ModBancoTabela)
            End If

            tmp_Transaction.Complete()
         End Using
      Catch ex As Exception
         MessageBox.Show(Cls_LookUp.GetText(51, SOLVEVIK.Values.Variables.Language), "Northwind Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
         Return False
      End Try

      Return True
   End Function

   ''' <summary>
   ''' Same flow applied to T_DiamRotor with DiamRotor as the key, sized 15 characters, and a
   ''' description of 30.
   ''' </summary>
   Public Function EditTable_30() As Boolean
      Dim Cls_LookUp As New ObjectLookUp
      Dim ModBanco As String = "BRlst"
      Dim ModBancoTabela As String = "T_DiamRotor"
      Dim TableRows As IEnumerator

      Try
         Using tmp_Transaction As New TransactionScope
            If Not IsNothing(Cls_TableTransfer) Then
               Try
                  TableRows = Cls_TableTransfer.Rows.GetEnumerator
                  While TableRows.MoveNext
                     Dim tmp_Row As DataRow = TableRows.Current
                     tmp_SQLcommand.Parameters.Clear()
                     Select Case tmp_Row.RowState
                        Case DataRowState.Added
                           tmp_SQLcommand.CommandText = "INSERT INTO " & ModBanco & "." & ModBancoTabela & " (DiamRotor,DiamRotorDesc) VALUES (@DiamRotor,@DiamRotorDesc)"
                           tmp_SQLcommand.Parameters.Add("@DiamRotor", SqlDbType.NVarChar, 15).Value = tmp_Row("DiamRotor")
                           tmp_SQLcommand.Parameters.Add("@DiamRotorDesc", SqlDbType.NVarChar, 30).Value = tmp_Row("DiamRotorDesc")
                        Case DataRowState.Modified
                           tmp_SQLcommand.CommandText = "UPDATE " & ModBanco & "." & ModBancoTabela & " SET DiamRotor = @DiamRotor, DiamRotorDesc = @DiamRotorDesc WHERE DiamRotor = @DiamRotorOld"
                           tmp_SQLcommand.Parameters.Add("@DiamRotor", SqlDbType.NVarChar, 15).Value = tmp_Row("DiamRotor")
                           ' Parameters bind by name, so their order differing from the SET clause
                           ' has no effect.
                           tmp_SQLcommand.Parameters.Add("@DiamRotorOld", SqlDbType.NVarChar, 15).Value = tmp_Row("DiamRotor", DataRowVersion.Original)
                           tmp_SQLcommand.Parameters.Add("@DiamRotorDesc", SqlDbType.NVarChar, 30).Value = tmp_Row("DiamRotorDesc")
                        Case DataRowState.Deleted
                           tmp_SQLcommand.CommandText = "DELETE FROM " & ModBanco & "." & ModBancoTabela & " WHERE DiamRotor = @DiamRotor"
                           tmp_SQLcommand.Parameters.Add("@DiamRotor", SqlDbType.NVarChar, 15).Value = tmp_Row("DiamRotor", DataRowVersion.Original)
                     End Select
                     ' Any statement affecting zero rows ends the loop and rolls the batch back
                     ' through the Catch.
                     If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
                        Throw New Exception
                     End If
                  End While
               Finally
                  If TypeOf TableRows Is IDisposable Then
                     TryCast(TableRows, IDisposable).Dispose()
                  End If
               End Try
               Cls_LookUp.SetEditTable("IndexZenvoTo", ModBanco, ModBancoTabela)
            End If

            tmp_Transaction.Complete()
         End Using

      Catch ex As Exception
         MessageBox.Show(Cls_LookUp.GetText(51, SOLVEVIK.Values.Variables.Language), "Northwind Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
         Return False
      End Try

      Return True
   End Function

   ''' <summary>
   ''' Same flow applied to T_TamanhoRef, whose only column is also the key.
   ''' </summary>
   Public Function EditTable_31() As Boolean
      Dim Cls_LookUp As New ObjectLookUp
      Dim ModBanco As String = "BRlst"
      Dim ModBancoTabela As String = "T_TamanhoRef"
      Dim TableRows As IEnumerator

      Try
         Using tmp_Transaction As New TransactionScope
            If Not IsNothing(Cls_TableTransfer) Then
               Try
                  TableRows = Cls_TableTransfer.Rows.GetEnumerator
                  While TableRows.MoveNext
                     Dim tmp_Row As DataRow = TableRows.Current
                     tmp_SQLcommand.Parameters.Clear()
                     Select Case tmp_Row.RowState
                        Case DataRowState.Added
                           tmp_SQLcommand.CommandText = "INSERT INTO " & ModBanco & "." & ModBancoTabela & " (TamanhoRef) VALUES (@TamanhoRef)"
                           ' SmallInt limits values to -32768..32767; a value outside that range
                           ' fails when sent and aborts the batch.
                           tmp_SQLcommand.Parameters.Add("@TamanhoRef", SqlDbType.SmallInt).Value = tmp_Row("TamanhoRef")

                        Case DataRowState.Modified
                           tmp_SQLcommand.CommandText = "UPDATE " & ModBanco & "." & ModBancoTabela & " SET TamanhoRef = @TamanhoRef WHERE TamanhoRef = @TamanhoRefOld"
                           tmp_SQLcommand.Parameters.Add("@TamanhoRef", SqlDbType.SmallInt).Value = tmp_Row("TamanhoRef")
                           ' The original value is needed because the updated column is the same
                           ' column the WHERE clause searches on.
                           tmp_SQLcommand.Parameters.Add("@TamanhoRefOld", SqlDbType.SmallInt).Value = tmp_Row("TamanhoRef", DataRowVersion.Original)

                        Case DataRowState.Deleted
                           tmp_SQLcommand.CommandText = "DELETE FROM " & ModBanco & "." & ModBancoTabela & " WHERE TamanhoRef = @TamanhoRef"
                           tmp_SQLcommand.Parameters.Add("@TamanhoRef", SqlDbType.SmallInt).Value = tmp_Row("TamanhoRef", DataRowVersion.Original)
                     End Select
                     If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
                        Throw New Exception
                     End If
                  End While
               Finally
                  If TypeOf TableRows Is IDisposable Then
                     TryCast(TableRows, IDisposable).Dispose()
                  End If
               End Try
               ' SetEditTable runs after all row statements and only when a table was handed in.
               Cls_LookUp.SetEditTable("IndexZenvoTo", ModBanco, ModBancoTabela)
            End If

            tmp_Transaction.Complete()
         End Using
      Catch ex As Exception
         MessageBox.Show(Cls_LookUp.GetText(51, SOLVEVIK.Values.Variables.Language), "Northwind Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
         Return False
      End Try

      Return True
   End Function

   ''' <summary>
   ''' The public entry for edits: assign the edited DataTable here before calling the matching
   ''' EditTable_N method, since every one of them reads this same field.
   ''' </summary>
   Public WriteOnly Property Set_TableTransfer() As DataTable
      Set(ByVal value As DataTable)
         Cls_TableTransfer = value
      End Set
   End Property
#End Region
End Class
