Namespace ViewModel

    ''' <summary>
    ''' The shared layer of the tax form view models. The screens read the payer row from DtFiler
    ''' and the recipient (plus form) row from DtTax, row 0, by column name. A form's row lives in
    ''' its table TableName and is known by its ClientId (TransId) and RecipientId.
    ''' </summary>
    Public MustInherit Class BaseIrsFormVm
        Inherits BaseVm

        Public Shared Property DtFiler As New DataTable
        Public Shared Property DtTax As New DataTable

        Public Shared ReadOnly Property NoticeGeneral As String = "This form is for your records and for mailing to the recipient. Print the official red-ink Copy A from the IRS, or e-file, for the IRS."
        Public Shared ReadOnly Property NoticeActOne As String = "For Privacy Act and Paperwork Reduction Act Notice, see the current General Instructions for Certain Information Returns."
        Public Shared ReadOnly Property VoidCorrectedForm As String = "A corrected form cannot be voided."
        Public Shared ReadOnly Property VoidPrintedForm As String = "This form has been printed. You can correct it, or delete it if it was never sent to the recipient or the IRS."
        Public Shared ReadOnly Property VoidEfiledForm As String = "This form has been e-filed and cannot be voided. File a corrected form instead."
        Public Shared ReadOnly Property VoidRegularForm As String = "Do you want to delete this form?"
        Public Shared ReadOnly Property VoidPrintedW2 As String = "This W-2 has been printed. You can correct it with a W-2c, or delete it if it was never sent."

        Public Sub New(currRecipientVm As RecipientVm)
            Me.CurrRecipientVm = currRecipientVm
        End Sub

        ''' <summary>The form's table, e.g. IrsFormData1099Int.</summary>
        Public MustOverride ReadOnly Property TableName As String

        Public Property CurrRecipientVm As RecipientVm
        Public Property RecipientId As Integer
        ''' <summary>The ClientId of the stored form; "" for a form not yet saved.</summary>
        Public Property TransId As String = String.Empty
        Public Property CurrFilerId As Integer
        Public ReadOnly Property StrFolder As String = "Instructions"

        Public Function GetCountry(code As String) As String
            Return Convert.ToString(GetValue("SELECT Name FROM lkupCountry WHERE Code = @c;", Params("@c", code)))
        End Function

        ''' <summary>"" for a blank amount, else the amount as 1,234.50.</summary>
        Public Function GetNumEmpty(value As String) As String
            If String.IsNullOrWhiteSpace(value) Then Return String.Empty
            Return CDec(value.Replace(",", String.Empty)).ToString("#,###,###,##0.00")
        End Function

        Public Sub RetrievePayerData(filerId As Integer)
            DtFiler = GetDetails("SELECT be.TaxId, be.EntityName1, be.EntityName2, be.AddressStreetLine1, be.AddressStreetLine2, be.AddressCity,
                    be.AddressStateOrProvince, be.AddressCountryCode, be.AddressPostalCode, be.Phone, be.Fax, be.Email, be.CompContactName,
                    be.CompContactEmail, be.CompKindOfPayer, be.CompKindOfEmployer, be.IsTaxIdSSN, f.Id AS filerId, f.Id AS Id
                FROM Filer f JOIN BusinessEntity be ON be.Id = f.FilerEntityId WHERE f.Id = @f;", Params("@f", filerId))
        End Sub

        Private Function RecipientTable(recipientId As Integer, filerId As Integer) As DataTable
            Return GetDetails("SELECT be.EntityName2, be.TaxId, be.PersNameFirst, be.PersNameMiddle, be.PersNameLast, be.PersNameSuffix,
                    be.AddressStreetLine1, be.AddressStreetLine2, be.AddressCity, be.AddressStateOrProvince, be.AddressCountryCode,
                    be.AddressPostalCode, be.Phone, be.IsTaxIdSSN, r.Id AS RecipientId, r.Id AS Id, '' AS ControlId
                FROM Recipient r JOIN BusinessEntity be ON be.Id = r.RecipientEntityId WHERE r.Id = @r AND r.FilerId = @f;",
                Params("@r", recipientId, "@f", filerId))
        End Function

        Public Sub RetrieveRecipientData(recipientId As Integer, filerId As Integer)
            DtTax = RecipientTable(recipientId, filerId)
        End Sub

        ''' <summary>The recipient's columns plus the stored form's columns, in one row.</summary>
        Public Sub RetrieveTaxData(recipientId As Integer, filerId As Integer, trans As String)
            Dim dt = RecipientTable(recipientId, filerId)
            Dim form = GetDetails($"SELECT * FROM {TableName} WHERE RecipientId = @r AND ClientId = @c;", Params("@r", recipientId, "@c", trans))
            For Each c As DataColumn In form.Columns
                If c.ColumnName = "Id" OrElse c.ColumnName = "RecipientId" Then Continue For
                If Not dt.Columns.Contains(c.ColumnName) Then dt.Columns.Add(c.ColumnName, c.DataType)
                If dt.Rows.Count > 0 AndAlso form.Rows.Count > 0 Then dt.Rows(0)(c.ColumnName) = form.Rows(0)(c)
            Next
            DtTax = dt
        End Sub

        ''' <summary>Inserts or updates this form's row from the given columns. Returns the errors.</summary>
        Public MustOverride Function UpdateTaxData() As Dictionary(Of String, String)

        ''' <summary>
        ''' Saves values (column name to value) as a finished form: a new row with the next ClientId
        ''' when TransId is "", else the stored row. Sets TransId. Returns {"Database", message} on failure.
        ''' </summary>
        Protected Function SaveTaxRow(values As Dictionary(Of String, Object)) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            values("RecipientId") = RecipientId
            values("FilerId") = CurrFilerId
            values("IsFinished") = True
            values("DateModified") = Now
            Try
                If String.IsNullOrEmpty(TransId) Then
                    TransId = CStr(GetValue($"SELECT IFNULL(MAX(ClientId), 0) + 1 FROM {TableName};"))
                    values("ClientId") = CInt(TransId)
                    UpdateDetails($"INSERT INTO {TableName} ({String.Join(", ", values.Keys)}) VALUES ({String.Join(", ", values.Keys.Select(Function(k) "@" & k))});",
                                  values.ToDictionary(Function(p) "@" & p.Key, Function(p) If(p.Value, DBNull.Value)))
                Else
                    Dim p = values.ToDictionary(Function(v) "@" & v.Key, Function(v) If(v.Value, DBNull.Value))
                    p("@TransId") = TransId
                    UpdateDetails($"UPDATE {TableName} SET {String.Join(", ", values.Keys.Select(Function(k) k & " = @" & k))} WHERE ClientId = @TransId AND RecipientId = @RecipientId;", p)
                End If
            Catch ex As SQLiteException
                errors("Database") = "The form could not be saved: " & ex.Message
            End Try
            Return errors
        End Function

        ''' <summary>A blank amount is stored as NULL.</summary>
        Protected Shared Function Amount(value As String) As Object
            If String.IsNullOrWhiteSpace(value) Then Return Nothing
            Return CDec(value)
        End Function

        ''' <summary>A blank date is stored as NULL; a date is typed as MM/DD/YYYY.</summary>
        Protected Shared Function DateValue(value As String) As Object
            If String.IsNullOrWhiteSpace(value) Then Return Nothing
            Return DateTime.ParseExact(value.Trim(), "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Deletes the stored form; with no TransId there is nothing to delete.
        ''' </summary>
        Public Sub Delete()
            If String.IsNullOrEmpty(TransId) Then Return
            UpdateDetails($"DELETE FROM {TableName} WHERE ClientId = @c AND RecipientId = @r;", Params("@c", TransId, "@r", RecipientId))
            TransId = String.Empty
        End Sub

        ''' <summary>"True" or "False": a flag column (IsPrinted, IsEfiled ...) of the stored form's row.</summary>
        Protected Function FormFlag(column As String) As String
            If String.IsNullOrEmpty(TransId) Then Return "False"
            Dim v = GetValue($"SELECT {column} FROM {TableName} WHERE ClientId = @c AND RecipientId = @r;", Params("@c", TransId, "@r", RecipientId))
            Return If(v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v), "True", "False")
        End Function

        ''' <summary>Opens an instructions PDF from StrFolder with the desktop's viewer.</summary>
        Public Sub OpenInstruction(fileName As String)
            DesktopShell.Open(Path.Combine(AppFolder, StrFolder, fileName))
        End Sub

    End Class

End Namespace
