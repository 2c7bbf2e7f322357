Namespace ViewModel

    ''' <summary>Finds last year's data and imports its payers and recipients into this year's database.</summary>
    Public Class RolloverDataVm
        Inherits BaseVm

        ''' <summary>The path of last year's database while this year's holds no payer, else "NoAction".</summary>
        Public Function CheckLastYearDataImport() As String
            Dim pathFile = MdiHostVm.DataPathFile(SoftwareTaxYear - 1)
            If Not File.Exists(pathFile) Then Return "NoAction"
            Dim lastYear = File.ReadAllText(pathFile).Trim()
            If Not File.Exists(lastYear) OrElse CInt(GetValue("SELECT COUNT(*) FROM Filer;")) > 0 Then Return "NoAction"
            Return lastYear
        End Function

        Private Const PayersSql = "SELECT f.Id, b.EntityName1, b.TaxId FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE ifnull(b.IsDeleted, 0) = 0"

        ''' <summary>The payers of a prior year's database (Id, EntityName1, TaxId), by name.</summary>
        Public Function GetPriorYearPayers(priorDb As String) As DataTable
            If Not MdiHostVm.IsProgramDatabase(priorDb) Then
                Throw New InvalidDataException("The file you chose is not a database of this program.")
            End If
            Return DbUtils.ExecuteSqLiteDataset(MdiHostVm.ForeignConnStr(priorDb), PayersSql & " ORDER BY b.EntityName1;").Tables(0)
        End Function

        ''' <summary>
        ''' Copies the payers of a prior year's database (all, or the one whose Filer Id is given)
        ''' with their state IDs and recipients; a payer whose TIN this year's database already
        ''' holds is left out. Returns the payers copied.
        ''' </summary>
        Public Function ImportPriorYearData(priorDb As String, Optional priorFilerId As Integer = 0) As Integer
            Dim prior = MdiHostVm.ForeignConnStr(priorDb)
            Dim read = Function(sql As String, id As Object) DbUtils.ExecuteSqLiteDataset(prior, sql, Params("@id", id)).Tables(0)
            Dim present = GetDetails(PayersSql & ";").Rows.Cast(Of DataRow)().Select(Function(r) DataEncryption.Decrypt(Convert.ToString(r("TaxId")))).ToList()
            Dim copied = 0
            For Each payer As DataRow In GetPriorYearPayers(priorDb).Rows
                If priorFilerId <> 0 AndAlso CInt(payer("Id")) <> priorFilerId Then Continue For
                If present.Contains(DataEncryption.Decrypt(Convert.ToString(payer("TaxId")))) Then Continue For
                Dim entity = read("SELECT b.* FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE f.Id = @id;", payer("Id")).Rows(0)
                Dim filerId = InsertRow("Filer", Params("FilerEntityId", InsertRow("BusinessEntity", RowValues("BusinessEntity", entity))))
                For Each stateId As DataRow In read("SELECT * FROM FilerStateId WHERE FilerId = @id;", payer("Id")).Rows
                    Dim values = RowValues("FilerStateId", stateId)
                    values("FilerId") = filerId
                    InsertRow("FilerStateId", values)
                Next
                For Each recipient As DataRow In read("SELECT r.ClientId, b.* FROM Recipient r JOIN BusinessEntity b ON b.Id = r.RecipientEntityId " &
                                                     "WHERE r.FilerId = @id AND ifnull(b.IsDeleted, 0) = 0;", payer("Id")).Rows
                    Dim entityValues = RowValues("BusinessEntity", recipient)
                    entityValues.Remove("ClientId")
                    InsertRow("Recipient", Params("RecipientEntityId", InsertRow("BusinessEntity", entityValues), "FilerId", filerId, "ClientId", recipient("ClientId")))
                Next
                copied += 1
            Next
            If copied > 0 Then BRollover = True
            Return copied
        End Function

        ''' <summary>Inserts a row (column names from the schema, values as parameters); returns its Id.</summary>
        Friend Shared Function InsertRow(table As String, values As IDictionary(Of String, Object)) As Long
            Dim cols = values.Keys.ToList()
            Dim p As New Dictionary(Of String, Object)
            For i = 0 To cols.Count - 1
                p("@p" & i) = If(values(cols(i)), DBNull.Value)
            Next
            Return CLng(New BaseVm().GetValue($"INSERT INTO {table} ({String.Join(", ", cols)}) VALUES ({String.Join(", ", p.Keys)}); SELECT last_insert_rowid();", p))
        End Function

        ''' <summary>The row's values for the columns this database's table also has, less its Id.</summary>
        Private Function RowValues(table As String, row As DataRow) As Dictionary(Of String, Object)
            Dim own = GetDetails($"SELECT * FROM {table} LIMIT 0;").Columns
            Return row.Table.Columns.Cast(Of DataColumn)().
                Where(Function(c) c.ColumnName <> "Id" AndAlso own.Contains(c.ColumnName)).
                ToDictionary(Function(c) c.ColumnName, Function(c) row(c))
        End Function

    End Class

End Namespace
