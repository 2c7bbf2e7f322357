Namespace ViewModel

    ''' <summary>
    ''' Prepares the forms to e-file and the payers to export. A form is ready to e-file when it is
    ''' finished and not void; once sent it is marked e-filed (IsEfiled, IsEFile). The flag the
    ''' lists pass is 0 for ready, 1 for e-filed (or exported) and 2 for both.
    ''' </summary>
    Public Class EfileFormsVm
        Inherits MdiHostVm

        ''' <summary>
        ''' Shared, so every EfileFormsVm instance reads and writes the same two lists.
        ''' </summary>
        Public Shared Property Result1095C As New List(Of Object)
        Public Shared Property Result1094C As New List(Of Object)

        Public Property CdSoftware As String = String.Empty
        Public Property BaseUrl As String = String.Empty
        Public Property PartnerSite As String = String.Empty
        Public Property Oldpayer As String = String.Empty
        Public Property SelectedItem As String = String.Empty
        Public Property SelectedValue As String = String.Empty
        Public Property EfileStatus As String = String.Empty
        Public Property Is1095C As Boolean
        Public Property SessionExpired As Boolean
        ''' <summary>
        ''' Collect and CollectRecipients append each table they return here, in call order, and
        ''' PrepareTaxData merges whatever has built up. Form tables and recipient-export tables
        ''' therefore share this one list.
        ''' </summary>
        Public Property TableList As New List(Of DataTable)
        ''' <summary>
        ''' The 1094-C tables are kept apart from TableList, so PrepareTaxData("1094-C") merges only
        ''' these.
        ''' </summary>
        Public Property TableListFor94C As New List(Of DataTable)
        ''' <summary>What PrepareTaxData made ready to send, by form type.</summary>
        Public Property PreparedData As New Dictionary(Of String, DataTable)

        ''' <summary>
        ''' Maps a form name to its table. Every query method indexes this with its form argument,
        ''' so a name that is not listed raises KeyNotFoundException before any SQL runs. The table
        ''' name is spliced into the SQL text because a table name cannot be a parameter.
        ''' </summary>
        Public Shared ReadOnly FormTables As New Dictionary(Of String, String) From {
            {"1099-MISC", "IrsFormData1099Misc"}, {"1099-NEC", "IrsFormData1099Nec"}, {"W-2", "IrsFormDataW2"},
            {"1099-DIV", "IrsFormData1099Div"}, {"1099-INT", "IrsFormData1099Int"}, {"1099-B", "IrsFormData1099b"},
            {"1099-C", "IrsFormData1099c"}, {"1099-R", "IrsFormData1099R"}, {"1099-S", "IrsFormData1099S"},
            {"1098", "IrsFormData1098"}, {"1098-T", "IrsFormData1098t"}, {"1095-B", "IrsFormData1095B"},
            {"1095-C", "IrsFormData1095C"}, {"1094-C", "IrsFormData1094C"}}

        ''' <summary>
        ''' Condition for a form that is ready to e-file. A null IsVoid counts as not void, so a
        ''' form only has to be finished.
        ''' </summary>
        Private Const Ready As String = "f.IsFinished = 1 AND ifnull(f.IsVoid, 0) = 0"
        ''' <summary>
        ''' The payer joins are inner joins, so a form with no matching Filer or BusinessEntity
        ''' drops out. The recipient joins are LEFT joins, so a form without a recipient still
        ''' returns, with null recipient columns.
        ''' </summary>
        Private Const PayerJoin As String = " JOIN Filer fl ON fl.Id = f.FilerId JOIN BusinessEntity pb ON pb.Id = fl.FilerEntityId" &
            " LEFT JOIN Recipient r ON r.Id = f.RecipientId LEFT JOIN BusinessEntity rb ON rb.Id = r.RecipientEntityId"

        ''' <summary>
        ''' Blocks the calling thread for the whole wait.
        ''' </summary>
        Public Sub Wait(milliseconds As Integer)
            Threading.Thread.Sleep(milliseconds)
        End Sub

#Region "E-file"

        ''' <summary>The payers (Id, EntityName1) with forms of this type in the list the flag names.</summary>
        Public Function GetFilerByFormType(form As String, flag As Integer) As DataTable
            ' With @flag = 0 this matches forms whose IsEfiled is 0 or null, and with 1 it matches
            ' e-filed forms. With 2 the first term is true, so any ready form qualifies. EXISTS
            ' lists a payer once, however many of its forms match.
            Return GetDetails($"SELECT fl.Id, pb.EntityName1 FROM Filer fl JOIN BusinessEntity pb ON pb.Id = fl.FilerEntityId " &
                              $"WHERE EXISTS (SELECT 1 FROM {FormTables(form)} f WHERE f.FilerId = fl.Id AND {Ready} " &
                              "AND (@flag = 2 OR ifnull(f.IsEfiled, 0) = @flag)) ORDER BY pb.EntityName1;", Params("@flag", flag))
        End Function

        ''' <summary>One item per form of the payer (fid = the form's Id), shown as TIN and name.</summary>
        Public Function GetEmployeeByFormType(form As String, flag As Integer, payerId As String, sort As String) As DataTable
            ' Here the flag is compared with IsEfiled directly, with no "2 = both" case. The
            ' columns TaxId, EntityName1, PersNameFirst and PersNameLast are selected because
            ' Listed reads them.
            Dim dt = GetDetails($"SELECT f.Id AS fid, rb.TaxId, rb.EntityName1, rb.PersNameFirst, rb.PersNameLast FROM {FormTables(form)} f{PayerJoin} " &
                                $"WHERE f.FilerId = @p AND {Ready} AND ifnull(f.IsEfiled, 0) = @flag;", Params("@p", payerId, "@flag", flag))
            Return Listed(dt, sort)
        End Function

        ''' <summary>Adds the form with this Id, with its payer and recipient, to TableList.</summary>
        Public Function GetTaxDataByRecipient(form As String, fid As String) As DataTable
            ' Matches by the form's Id alone, with no Ready or flag condition. The result is
            ' appended to TableList like any other collected table.
            Return Collect(TableList, form, "f.Id = @id", Params("@id", fid))
        End Function

        ''' <summary>Adds the payer's forms of the list the flag names to TableList.</summary>
        Public Function GetTaxDataByFiler(form As String, payerId As String, flag As Integer) As DataTable
            ' Uses the same condition as GetEmployeeByFormType, so the list the user picks from
            ' and the data sent cover the same forms.
            Return Collect(TableList, form, $"f.FilerId = @p AND {Ready} AND ifnull(f.IsEfiled, 0) = @flag", Params("@p", payerId, "@flag", flag))
        End Function

        Public Function Get1094CByFiler(form As String, payerId As String, flag As Integer) As DataTable
            Return Collect(TableListFor94C, form, $"f.FilerId = @p AND {Ready} AND ifnull(f.IsEfiled, 0) = @flag", Params("@p", payerId, "@flag", flag))
        End Function

        ''' <summary>
        ''' Returns f.* plus payer and recipient names and TINs. The TINs are still encrypted here;
        ''' PrepareTaxData decrypts its merged copy. The returned table is the same object that is
        ''' added to the list.
        ''' </summary>
        Private Function Collect(list As List(Of DataTable), form As String, where As String, parameters As Dictionary(Of String, Object)) As DataTable
            Dim dt = GetDetails($"SELECT f.*, pb.EntityName1 AS PayerName, pb.TaxId AS PayerTin, rb.EntityName1 AS RecipientName, " &
                                $"rb.PersNameFirst AS RecipientFirstName, rb.PersNameLast AS RecipientLastName, rb.TaxId AS RecipientTin " &
                                $"FROM {FormTables(form)} f{PayerJoin} WHERE {where};", parameters)
            list.Add(dt)
            Return dt
        End Function

        ''' <summary>Joins what was collected for the form into one table to send, TINs in the clear.</summary>
        Public Sub PrepareTaxData(form As String)
            ' The merged table is named after the form and is the key under which it is stored in
            ' PreparedData.
            Dim merged As New DataTable(form)
            For Each dt In If(form = "1094-C", TableListFor94C, TableList)
                ' Merge brings each collected table's columns and rows into the one table, so
                ' tables collected by recipient and by payer end up together.
                merged.Merge(dt)
            Next
            For Each row As DataRow In merged.Rows
                For Each col In {"PayerTin", "RecipientTin"}
                    ' Decrypts only the merged copy. The tables in TableList keep their encrypted
                    ' TINs, because Merge imports the rows rather than sharing them.
                    If merged.Columns.Contains(col) Then row(col) = DataEncryption.Decrypt(Convert.ToString(row(col)))
                Next
            Next
            ' Replaces any earlier prepared table for this form; other forms' entries stay.
            PreparedData(form) = merged
        End Sub

        Public Sub ResetDataTable(form As String)
            ' Empties PreparedData for every form.
            PreparedData.Clear()
        End Sub

        ''' <summary>Marks the forms of the tables e-filed (True) or back to be e-filed (False).</summary>
        Public Sub MarkEfiled(form As String, tables As IEnumerable(Of DataTable), efiled As Boolean)
            ' Runs one UPDATE per row. Tables from GetEmployeeByFormType carry the form Id as
            ' "fid", and Collect tables carry it as "Id" (from f.*), hence the column test.
            For Each dt In tables
                For Each row As DataRow In dt.Rows
                    ' IsEfiled and IsEFile are set to the same value. Unmarking also sets IsEFile
                    ' to 0, so DataListVm.GetRecipientsReady then counts the form under "Paper".
                    UpdateDetails($"UPDATE {FormTables(form)} SET IsEfiled = @e, IsEFile = @e WHERE Id = @id;",
                                  Params("@e", If(efiled, 1, 0), "@id", row(If(dt.Columns.Contains("fid"), "fid", "Id"))))
                Next
            Next
        End Sub

        Public Sub Reset(tables As List(Of DataTable), form As String, payerId As String)
            ' Sets every form row in the tables back to not e-filed.
            MarkEfiled(form, tables, False)
        End Sub

        Public Sub UpdateOptionToEfile(value As String)
            ' The UPDATE has no WHERE, so it writes the value to every Preparer row.
            UpdateDetails("UPDATE Preparer SET OptionToEfile = @v;", Params("@v", value))
        End Sub

#End Region

#Region "Export of payers and recipients"

        ''' <summary>
        ''' Here fid is the recipient's Id, which MarkExported and ResetExport read. Recipients
        ''' whose entity is marked deleted are left out.
        ''' </summary>
        Private Const RecipientSelect As String = "SELECT r.Id AS fid, r.FilerId, pb.EntityName1 AS PayerName, pb.TaxId AS PayerTin, rb.* " &
            "FROM Recipient r JOIN BusinessEntity rb ON rb.Id = r.RecipientEntityId " &
            "JOIN Filer fl ON fl.Id = r.FilerId JOIN BusinessEntity pb ON pb.Id = fl.FilerEntityId WHERE ifnull(rb.IsDeleted, 0) = 0"
        Private Const Exported As String = "(r.Id IN (SELECT RecipientId FROM EfileExport))"

        ''' <summary>The payers (Id, EntityName1) with recipients to export (0), exported (1) or all (2).</summary>
        Public Function GetPayersToExport(flag As Integer) As DataTable
            ' With @flag = 2 every payer is listed, even one with no recipients.
            Return GetDetails("SELECT fl.Id, pb.EntityName1 FROM Filer fl JOIN BusinessEntity pb ON pb.Id = fl.FilerEntityId " &
                              $"WHERE @flag = 2 OR EXISTS (SELECT 1 FROM Recipient r WHERE r.FilerId = fl.Id AND {Exported} = @flag) " &
                              "ORDER BY pb.EntityName1;", Params("@flag", flag))
        End Function

        Public Function GetEmployeeToExport(flag As Integer, payerId As String, sort As String) As DataTable
            ' No row satisfies "{Exported} = 2", so flag 2 returns an empty list here.
            Return Listed(GetDetails($"{RecipientSelect} AND r.FilerId = @p AND {Exported} = @flag;", Params("@p", payerId, "@flag", flag)), sort)
        End Function

        Public Function CollectRecipientsToExport(fid As String) As DataTable
            Return CollectRecipients("r.Id = @id", Params("@id", fid))
        End Function

        Public Function CollectRecipientsOfPayerToExport(payerId As String) As DataTable
            ' Always uses flag 0, so only recipients not yet exported are collected.
            Return GetRecipientsOfPayersToExport(payerId, 0)
        End Function

        Public Function GetRecipientToExport(fid As String) As DataTable
            ' Same as CollectRecipientsToExport, including adding the table to TableList.
            Return CollectRecipientsToExport(fid)
        End Function

        Public Function GetRecipientsOfPayersToExport(payerId As String, flag As Integer) As DataTable
            Return CollectRecipients($"r.FilerId = @p AND {Exported} = @flag", Params("@p", payerId, "@flag", flag))
        End Function

        Public Function GetSinglePayerToExport(payerId As String, flag As Integer) As DataTable
            Return GetRecipientsOfPayersToExport(payerId, flag)
        End Function

        Private Function CollectRecipients(where As String, parameters As Dictionary(Of String, Object)) As DataTable
            ' The caller's condition is appended after RecipientSelect's own WHERE, which is why
            ' it starts with AND.
            Dim dt = GetDetails($"{RecipientSelect} AND {where};", parameters)
            For Each row As DataRow In dt.Rows
                ' Both TINs are decrypted in place in the table that is kept in TableList. Unlike
                ' the form tables, the recipient tables stored in TableList hold clear TINs.
                row("TaxId") = DataEncryption.Decrypt(Convert.ToString(row("TaxId")))
                row("PayerTin") = DataEncryption.Decrypt(Convert.ToString(row("PayerTin")))
            Next
            ' Adds to the same TableList as the form tables, so PrepareTaxData on a form merges
            ' these recipient tables too.
            TableList.Add(dt)
            Return dt
        End Function

        Public Sub MarkExported(tables As List(Of DataTable))
            For Each dt In tables
                For Each row As DataRow In dt.Rows
                    ' INSERT OR IGNORE skips an insert that an EfileExport constraint rejects
                    ' instead of raising an error, so marking a recipient again does not fail on
                    ' such a constraint.
                    UpdateDetails("INSERT OR IGNORE INTO EfileExport (RecipientId) VALUES (@id);", Params("@id", row("fid")))
                Next
            Next
        End Sub

        Public Sub ResetExport(tables As List(Of DataTable))
            For Each dt In tables
                For Each row As DataRow In dt.Rows
                    ' Removes every EfileExport row of the recipient, which puts it back under
                    ' flag 0.
                    UpdateDetails("DELETE FROM EfileExport WHERE RecipientId = @id;", Params("@id", row("fid")))
                Next
            Next
        End Sub

#End Region

        ''' <summary>Adds TaxIdAndEntityName (TIN in the clear and name) and sorts by the list's choice.</summary>
        Private Shared Function Listed(dt As DataTable, sort As String) As DataTable
            dt.Columns.Add("TaxIdAndEntityName", GetType(String))
            ' Clears ReadOnly on every column so that the decrypted TaxId can be written back into
            ' the row.
            For Each col As DataColumn In dt.Columns
                col.ReadOnly = False
            Next
            For Each row As DataRow In dt.Rows
                row("TaxId") = DataEncryption.Decrypt(Convert.ToString(row("TaxId")))
                Dim name = Convert.ToString(row("EntityName1"))
                ' Falls back to the person's name when there is no entity name. For example, "Ann"
                ' and "Lee" give "Ann Lee", and Trim drops the space when one part is empty.
                If name = String.Empty Then name = Trim(row("PersNameFirst") & " " & row("PersNameLast"))
                ' The TIN and the name are separated by two spaces, for example "123456789  Ann
                ' Lee".
                row("TaxIdAndEntityName") = row("TaxId") & "  " & name
            Next
            ' Any choice other than first, last or company name sorts by the decrypted TaxId, as
            ' text.
            dt.DefaultView.Sort = If(sort = "First Name", "PersNameFirst", If(sort = "Last Name", "PersNameLast", If(sort = "Company Name", "EntityName1", "TaxId")))
            ' ToTable copies the view in sorted order, so the returned rows keep the order without
            ' the view.
            Return dt.DefaultView.ToTable()
        End Function

    End Class

End Namespace
