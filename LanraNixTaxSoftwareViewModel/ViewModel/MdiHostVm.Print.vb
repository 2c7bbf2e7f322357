Imports System.Text.RegularExpressions

Namespace ViewModel

    ''' <summary>
    ''' The data of Print Tax Forms and of the reports: the forms a payer has ready to file, their
    ''' boxes, the printed marks, and the rows and totals of each report.
    ''' </summary>
    Partial Public Class MdiHostVm

        ''' <summary>The boxes a form prints, "label|column", where a form's own labels are known.</summary>
        Public Shared ReadOnly FormBoxes As New Dictionary(Of String, String()) From {
            {"1099-INT", {"Payer's RTN|PayerRTN", "1 Interest income|InterestIncome", "2 Early withdrawal penalty|EarlyWithdrawal",
                          "3 Interest on U.S. Savings Bonds and Treasury obligations|USSavingsAndTreas",
                          "4 Federal income tax withheld|FederalIncome", "5 Investment expenses|Investment", "6 Foreign tax paid|ForeignTax",
                          "7 Foreign country or U.S. possession|ForeignOrUSpossession", "8 Tax-exempt interest|TaxExempt",
                          "9 Specified private activity bond interest|SpecifiedPrivate", "10 Market discount|MarketDiscount",
                          "11 Bond premium|BondPremium", "12 Bond premium on Treasury obligations|BondPremiumOnTreasury",
                          "13 Bond premium on tax-exempt bond|BondPremiumOnTaxExempt",
                          "14 Tax-exempt and tax credit bond CUSIP no.|TaxExemptAndCUSIPNo", "FATCA filing requirement|IsFATCA",
                          "2nd TIN not.|IsSecondTaxIdNoted", "15 State|State1", "16 State identification no.|StateIDNo1",
                          "17 State tax withheld|StateTaxWithheld1", "15 State|State2", "16 State identification no.|StateIDNo2",
                          "17 State tax withheld|StateTaxWithheld2"}}}

        ''' <summary>Columns every form table has that are bookkeeping, not boxes.</summary>
        Private Shared ReadOnly NotBoxes As String() = {"Id", "RecipientId", "FilerId", "ClientId", "ControlId", "AccountNumber", "IsVoid",
            "IsCorrected", "IsFinished", "IsEFile", "IsPrinted", "IsPrintedCopyB", "IsEfiled", "IsExported", "IsDirectFiled", "DateModified"}

        ''' <summary>
        ''' Transmittal forms print only Copy A (see PrintCopies); every other form is offered five
        ''' copies.
        ''' </summary>
        Public Shared ReadOnly TransmittalForms As String() = {"W-3", "W-3C", "1096", "1094-B", "1094-C"}

        ''' <summary>
        ''' Maps a form name to its table by removing the dashes, so "1099-INT" gives
        ''' "IrsFormData1099INT"; callers that match against sqlite_master compare in lower case.
        ''' </summary>
        Public Shared Function FormTable(formName As String) As String
            Return "IrsFormData" & formName.Replace("-", "")
        End Function

        ''' <summary>The forms of this edition that have a table to print from, in menu order.</summary>
        Public Function PrintableForms() As List(Of String)
            ' Table names are lower-cased here and FormTable's result is lower-cased below, so a
            ' form matches its table whatever the case of either name.
            Dim tables = GetDetails("SELECT lower(name) FROM sqlite_master WHERE type = 'table';").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
            ' Takes the description of each IrsFormType value as the form name and keeps a form
            ' only when its table exists and IsFormAvailable allows it.
            Return EnumUtil.GetListEnumDescriptions(Of IrsFormType)().Select(Function(p) p.Value).
                Where(Function(f) tables.Contains(FormTable(f).ToLower()) AndAlso IsFormAvailable(f)).ToList()
        End Function

        ''' <summary>
        ''' Transmittal forms get {"Copy A"}; any other name gets all five copies. MarkPrinted maps
        ''' "Copy B" to its own flag and the rest to IsPrinted.
        ''' </summary>
        Public Function PrintCopies(formName As String) As String()
            Return If(TransmittalForms.Contains(formName), {"Copy A"}, {"Copy A", "Copy B", "Copy C", "Copy 1", "Copy 2"})
        End Function

        ''' <summary>The form's boxes as (label, column): its own labels, else every data column of its table.</summary>
        Public Function Boxes(formName As String) As List(Of KeyValuePair(Of String, String))
            ' FormBoxes keeps a list, not a dictionary, because a label can repeat: "15 State"
            ' appears for both State1 and State2.
            If FormBoxes.ContainsKey(formName) Then
                ' Each entry is split at '|', with the label before it and the column after it.
                Return FormBoxes(formName).Select(Function(b) New KeyValuePair(Of String, String)(b.Split("|"c)(0), b.Split("|"c)(1))).ToList()
            End If
            ' With no labels of its own, a form shows every column except bookkeeping ones,
            ' labelled by a space inserted before a capital that follows a lower-case letter or
            ' digit: "FederalIncome" gives "Federal Income", and "StateIDNo1" gives "State IDNo1".
            Return ColumnTypes(formName).Keys.Where(Function(c) Not NotBoxes.Contains(c)).
                Select(Function(c) New KeyValuePair(Of String, String)(Regex.Replace(c, "(?<=[a-z0-9])(?=[A-Z])", " "), c)).ToList()
        End Function

        ''' <summary>The boxes that hold amounts (DECIMAL columns).</summary>
        Public Function AmountBoxes(formName As String) As List(Of KeyValuePair(Of String, String))
            ' The declared types are upper-cased by ColumnTypes, so "decimal(18,2)" still counts
            ' as an amount.
            Dim types = ColumnTypes(formName)
            ' A labelled box whose column is missing from the table is dropped by the ContainsKey
            ' test instead of failing on lookup.
            Return Boxes(formName).Where(Function(b) types.ContainsKey(b.Value) AndAlso types(b.Value).StartsWith("DECIMAL")).ToList()
        End Function

        Private Function ColumnTypes(formName As String) As Dictionary(Of String, String)
            Return GetDetails($"PRAGMA table_info([{FormTable(formName)}]);").Rows.Cast(Of DataRow)().
                ToDictionary(Function(r) CStr(r("name")), Function(r) CStr(r("type")).ToUpper())
        End Function

        ''' <summary>
        ''' The recipient joins are LEFT joins, so forms with no recipient still appear. The payer
        ''' comes from the recipient's FilerId, else from the form's own FilerId, and the inner join
        ''' on Filer drops a form that has neither. The text ends in a space because callers append
        ''' WHERE directly.
        ''' </summary>
        Private Shared Function FormFrom(formName As String) As String
            Return $" FROM [{FormTable(formName)}] t LEFT JOIN Recipient r ON r.Id = t.RecipientId
                LEFT JOIN BusinessEntity re ON re.Id = r.RecipientEntityId
                JOIN Filer ON Filer.Id = IFNULL(r.FilerId, t.FilerId) JOIN BusinessEntity fe ON fe.Id = Filer.FilerEntityId "
        End Function

        ''' <summary>The payers: Id, Name, TaxId (decrypted) and their entity's address, by name.</summary>
        Public Function Payers() As DataTable
            ' Deleted payer entities are left out. Ordering by name and then Id keeps payers with
            ' the same name in a stable order.
            Dim dt = GetDetails("SELECT Filer.Id, fe.EntityName1 AS Name, fe.TaxId, fe.AddressStreetLine1, fe.AddressCity,
                fe.AddressStateOrProvince, fe.AddressPostalCode FROM Filer JOIN BusinessEntity fe ON fe.Id = Filer.FilerEntityId
                WHERE IFNULL(fe.IsDeleted, 0) = 0 ORDER BY fe.EntityName1, Filer.Id;")
            For Each r As DataRow In dt.Rows
                ' TaxId is stored encrypted and is replaced in place with its decrypted text, so
                ' callers and reports see the plain TIN.
                r("TaxId") = DataEncryption.Decrypt(Convert.ToString(r("TaxId")))
            Next
            Return dt
        End Function

        ''' <summary>
        ''' The forms ready to file (finished, not void) of the given payers, one row each with the
        ''' form's columns and the payer's (P_*) and recipient's (R_*) name, TIN and address.
        ''' </summary>
        Public Function ReadyForms(formName As String, payerIds As IEnumerable(Of Integer)) As DataTable
            Dim ids = payerIds.ToList()
            Dim p As New Dictionary(Of String, Object)
            ' One named parameter per payer (@p0, @p1, …), whose keys are joined to form the IN
            ' list below. The ids are never pasted into the SQL.
            For i = 0 To ids.Count - 1
                p("@p" & i) = ids(i)
            Next
            ' R_PERSON joins the name parts with single spaces, so an empty middle name leaves a
            ' double space inside, which the loop below collapses. The sort is by payer, then
            ' recipient last or entity name, then form Id.
            Dim dt = GetDetails("SELECT t.*, Filer.Id AS PayerId, fe.EntityName1 AS P_NAME, fe.EntityName2 AS P_NAME2, fe.TaxId AS P_TIN,
                fe.AddressStreetLine1 AS P_ADDR1, fe.AddressStreetLine2 AS P_ADDR2, fe.AddressCity AS P_CITY,
                fe.AddressStateOrProvince AS P_STATE, fe.AddressPostalCode AS P_ZIP, fe.Phone AS P_PHONE,
                TRIM(IFNULL(re.PersNameFirst, '') || ' ' || IFNULL(re.PersNameMiddle, '') || ' ' || IFNULL(re.PersNameLast, '') || ' ' ||
                IFNULL(re.PersNameSuffix, '')) AS R_PERSON, re.EntityName1 AS R_NAME1, re.EntityName2 AS R_NAME2, re.TaxId AS R_TIN,
                re.AddressStreetLine1 AS R_ADDR1, re.AddressStreetLine2 AS R_ADDR2, re.AddressCity AS R_CITY,
                re.AddressStateOrProvince AS R_STATE, re.AddressPostalCode AS R_ZIP" & FormFrom(formName) &
                $"WHERE t.IsFinished = 1 AND IFNULL(t.IsVoid, 0) = 0 AND Filer.Id IN ({String.Join(", ", p.Keys)})
                ORDER BY fe.EntityName1, Filer.Id, re.PersNameLast, re.EntityName1, t.Id;", p)
            ' R_NAME is filled per row below, because choosing between the person name and the
            ' entity name and collapsing spaces is done in code.
            dt.Columns.Add("R_NAME", GetType(String))
            For Each r As DataRow In dt.Rows
                r("P_TIN") = DataEncryption.Decrypt(Convert.ToString(r("P_TIN")))
                r("R_TIN") = DataEncryption.Decrypt(Convert.ToString(r("R_TIN")))
                ' For example, "Ann  Lee" becomes "Ann Lee". When every person part is empty, TRIM
                ' leaves "" and R_NAME1, the entity name, is used instead.
                r("R_NAME") = If(Convert.ToString(r("R_PERSON")) <> "", Regex.Replace(CStr(r("R_PERSON")), " +", " "), r("R_NAME1"))
            Next
            Return dt
        End Function

        ''' <summary>Marks the forms printed: Copy B in IsPrintedCopyB, every other copy in IsPrinted.</summary>
        Public Sub MarkPrinted(formName As String, copy As String, formIds As IEnumerable(Of Integer))
            ' Only "Copy B" has its own flag; Copy A, C, 1 and 2 all set IsPrinted.
            Dim column = If(copy = "Copy B", "IsPrintedCopyB", "IsPrinted")
            For Each id In formIds
                ' One UPDATE per form id, with no shared transaction, so a failure part way leaves
                ' the earlier forms marked.
                UpdateDetails($"UPDATE [{FormTable(formName)}] SET {column} = 1 WHERE Id = @id;", Params("@id", id))
            Next
        End Sub

#Region "Reports"

        Public ReadOnly Property NoReportData As String = "There is no data for this report."

        ''' <summary>A report: its column headers, rows and the totals line under them.</summary>
        Public Class ReportData
            ''' <summary>
            ''' Each entry of Rows is a string array in the same column order as Headers. Totals
            ''' stays empty unless a report sets it.
            ''' </summary>
            Public Property Title As String
            Public Property Headers As String()
            Public Property Rows As New List(Of String())
            Public Property Totals As String = String.Empty
        End Class

        Private Shared Function CityLine(r As DataRow, prefix As String) As String
            ' Trimming spaces and commas from both ends hides missing parts: with no city, ", TX
            ' 78701" becomes "TX 78701", and with all parts empty the result is "".
            Return $"{r(prefix & "AddressCity")}, {r(prefix & "AddressStateOrProvince")} {r(prefix & "AddressPostalCode")}".Trim(" "c, ","c)
        End Function

        ''' <summary>The recipients (decrypted TIN, name, address) of every payer.</summary>
        Public Function Recipients() As DataTable
            ' Name is the person name when any part is present; otherwise NULLIF turns the empty
            ' result into NULL and falls back to EntityName2, or to EntityName1 when that is
            ' empty. Deleted recipient entities are left out.
            Dim dt = GetDetails("SELECT r.Id, r.FilerId, re.TaxId, re.AddressStreetLine1, re.AddressCity, re.AddressStateOrProvince,
                re.AddressPostalCode, IFNULL(NULLIF(TRIM(IFNULL(re.PersNameFirst, '') || ' ' || IFNULL(re.PersNameMiddle, '') || ' ' ||
                IFNULL(re.PersNameLast, '') || ' ' || IFNULL(re.PersNameSuffix, '')), ''), IFNULL(NULLIF(re.EntityName2, ''), re.EntityName1)) AS Name
                FROM Recipient r JOIN BusinessEntity re ON re.Id = r.RecipientEntityId WHERE IFNULL(re.IsDeleted, 0) = 0;")
            For Each r As DataRow In dt.Rows
                r("TaxId") = DataEncryption.Decrypt(Convert.ToString(r("TaxId")))
                ' Collapses the double spaces that empty name parts leave, e.g. "Ann  Lee" becomes
                ' "Ann Lee".
                r("Name") = Regex.Replace(Convert.ToString(r("Name")), " +", " ")
            Next
            Return dt
        End Function

        ''' <summary>Every payer with each of its recipients and the forms each has, with the counts.</summary>
        Public Function MasterReport() As ReportData
            Dim rep As New ReportData With {.Title = ReportMaster, .Headers = {"Payer", "Payer TIN", "Recipient", "Recipient TIN", "Address", "Forms"}}
            Dim allRecipients = Recipients()
            ' Recipient Id maps to entries such as "1099-INT (3)", one per form table. The counts
            ' take every row of each table, whatever its finished or void flags.
            Dim formCounts As New Dictionary(Of Integer, List(Of String))
            Dim forms = 0
            For Each f In PrintableForms()
                ' Forms with no RecipientId are left out of both the per-recipient lists and the
                ' Forms total.
                For Each r As DataRow In GetDetails($"SELECT RecipientId, COUNT(*) FROM [{FormTable(f)}] WHERE RecipientId IS NOT NULL GROUP BY RecipientId;").Rows
                    Dim id = CInt(r(0))
                    If Not formCounts.ContainsKey(id) Then formCounts(id) = New List(Of String)
                    formCounts(id).Add($"{f} ({r(1)})")
                    forms += CInt(r(1))
                Next
            Next
            Dim payerRows = Payers()
            For Each p As DataRow In payerRows.Rows
                ' Each payer scans the full recipient table for its own rows, sorted by the
                ' cleaned name.
                Dim mine = allRecipients.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("FilerId")) = CInt(p("Id"))).OrderBy(Function(r) Convert.ToString(r("Name"))).ToList()
                ' A payer with no recipients still gets one row, with the recipient columns blank.
                If mine.Count = 0 Then rep.Rows.Add({Convert.ToString(p("Name")), Convert.ToString(p("TaxId")), "", "", "", ""})
                For Each r In mine
                    rep.Rows.Add({Convert.ToString(p("Name")), Convert.ToString(p("TaxId")), Convert.ToString(r("Name")), Convert.ToString(r("TaxId")),
                                 $"{r("AddressStreetLine1")}, {CityLine(r, "")}", If(formCounts.ContainsKey(CInt(r("Id"))), String.Join(", ", formCounts(CInt(r("Id")))), "")})
                Next
            Next
            ' Recipients counts every row Recipients() returned, and Forms is the sum of all the
            ' per-recipient counts above.
            rep.Totals = $"Payers: {payerRows.Rows.Count}   Recipients: {allRecipients.Rows.Count}   Forms: {forms}"
            Return rep
        End Function

        ''' <summary>The payers (one or all) and their recipients, each payer's recipients in the chosen order.</summary>
        Public Function PayerListReport(title As String, payerId As Integer?, sortBy As String) As ReportData
            ' The ACA company list uses the same layout with Company/Employee wording in the
            ' headers and totals.
            Dim aca = title = AcaReportCompanyList
            Dim rep As New ReportData With {.Title = title, .Headers = {If(aca, "Company", "Payer"), If(aca, "Company TIN", "Payer TIN"),
                If(aca, "Employee", "Recipient"), If(aca, "Employee TIN", "Recipient TIN"), "Address", "City, State, ZIP"}}
            Dim allRecipients = Recipients()
            ' A null payerId keeps every payer; otherwise only the payer with that Id is kept.
            Dim payerRows = Payers().Rows.Cast(Of DataRow)().Where(Function(p) Not payerId.HasValue OrElse CInt(p("Id")) = payerId.Value).ToList()
            Dim count = 0
            For Each p In payerRows
                ' Sorting compares the key as text, so ZIP codes and decrypted TINs sort character
                ' by character. Ties fall back to the name.
                Dim mine = allRecipients.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("FilerId")) = CInt(p("Id"))).
                    OrderBy(Function(r) Convert.ToString(SortKey(sortBy, r))).ThenBy(Function(r) Convert.ToString(r("Name"))).ToList()
                ' The payer gets a row of its own with the recipient columns blank, and then its
                ' recipients follow with the payer columns blank.
                rep.Rows.Add({Convert.ToString(p("Name")), Convert.ToString(p("TaxId")), "", "", Convert.ToString(p("AddressStreetLine1")), CityLine(p, "")})
                For Each r In mine
                    rep.Rows.Add({"", "", Convert.ToString(r("Name")), Convert.ToString(r("TaxId")), Convert.ToString(r("AddressStreetLine1")), CityLine(r, "")})
                Next
                ' Only recipients listed under the payers shown are counted.
                count += mine.Count
            Next
            rep.Totals = $"{If(aca, "Companies", "Payers")}: {payerRows.Count}   {If(aca, "Employees", "Recipients")}: {count}"
            Return rep
        End Function

        ''' <summary>
        ''' The texts SortKey recognizes; any other value sorts by name.
        ''' </summary>
        Public ReadOnly Property ReportSorts As String() = {"Name", "Tax ID", "City", "ZIP Code"}

        Private Shared Function SortKey(sortBy As String, r As DataRow) As Object
            Select Case sortBy
                Case "Tax ID" : Return r("TaxId")
                Case "City" : Return r("AddressCity")
                Case "ZIP Code" : Return r("AddressPostalCode")
                Case Else : Return r("Name")
            End Select
        End Function

        ''' <summary>Per payer and form type: how many forms, ready to file, void, printed and e-filed.</summary>
        Public Function SummaryReport(formName As String, payerId As Integer?, Optional recipientId As Integer? = Nothing) As ReportData
            Dim rep As New ReportData With {.Title = ReportSummary, .Headers = {"Payer", "Form", "Forms", "Ready to file", "Void", "Printed", "E-filed"}}
            ' sums(0) to sums(4) add up the Forms, Ready, Void, Printed and E-filed columns in
            ' that order.
            Dim sums(4) As Integer
            ' An empty formName means every printable form.
            For Each f In PrintableForms().Where(Function(x) formName = "" OrElse x = formName)
                ' In SQLite a comparison yields 0 or 1, so SUM of a condition counts the rows
                ' where it holds. A form counts as printed when either print flag is set. A NULL
                ' parameter disables its filter, and a recipient filter also drops forms that have
                ' no recipient.
                For Each r As DataRow In GetDetails("SELECT fe.EntityName1, COUNT(*), SUM(IFNULL(t.IsFinished, 0) = 1 AND IFNULL(t.IsVoid, 0) = 0),
                    SUM(IFNULL(t.IsVoid, 0)), SUM(IFNULL(t.IsPrinted, 0) = 1 OR IFNULL(t.IsPrintedCopyB, 0) = 1), SUM(IFNULL(t.IsEfiled, 0))" &
                    FormFrom(f) & "WHERE (@payer IS NULL OR Filer.Id = @payer) AND (@recipient IS NULL OR r.Id = @recipient)
                    GROUP BY Filer.Id ORDER BY fe.EntityName1;", Params("@payer", payerId, "@recipient", recipientId)).Rows
                    ' Result columns 1 to 5 are the five counts. Each group has at least one row
                    ' and every summed expression is non-null, so none is NULL.
                    Dim counts = Enumerable.Range(1, 5).Select(Function(i) CInt(r(i))).ToArray()
                    rep.Rows.Add({Convert.ToString(r(0)), f}.Concat(counts.Select(Function(c) c.ToString())).ToArray())
                    For i = 0 To 4
                        sums(i) += counts(i)
                    Next
                Next
            Next
            rep.Totals = $"Forms: {sums(0)}   Ready to file: {sums(1)}   Void: {sums(2)}   Printed: {sums(3)}   E-filed: {sums(4)}"
            Return rep
        End Function

        ''' <summary>Per payer and form type: each amount box summed over the forms ready to file.</summary>
        Public Function TotalsReport(formName As String, payerId As Integer?, Optional recipientId As Integer? = Nothing) As ReportData
            Dim rep As New ReportData With {.Title = ReportTotals, .Headers = {"Payer", "Form", "Forms", "Box", "Total"}}
            ' Only Ids of non-deleted payers are passed to ReadyForms, optionally narrowed to the
            ' one payerId.
            Dim payerIds = Payers().Rows.Cast(Of DataRow)().Select(Function(p) CInt(p("Id"))).Where(Function(id) Not payerId.HasValue OrElse id = payerId.Value).ToList()
            Dim forms = 0
            For Each f In PrintableForms().Where(Function(x) formName = "" OrElse x = formName)
                Dim amounts = AmountBoxes(f)
                ' ReadyForms already limits rows to finished, non-void forms. The recipient filter
                ' is applied here in memory and drops forms whose RecipientId is NULL. Grouping is
                ' by payer.
                For Each g In ReadyForms(f, payerIds).Rows.Cast(Of DataRow)().
                        Where(Function(r) Not recipientId.HasValue OrElse (Not IsDBNull(r("RecipientId")) AndAlso CInt(r("RecipientId")) = recipientId.Value)).GroupBy(Function(r) CInt(r("PayerId")))
                    forms += g.Count()
                    Dim first = True
                    For Each b In amounts
                        ' A NULL or empty amount adds 0. For example, amounts of 100.00 and an
                        ' empty value give 100.00.
                        Dim total = g.Sum(Function(r) If(IsDBNull(r(b.Value)) OrElse Convert.ToString(r(b.Value)) = "", 0D, CDec(r(b.Value))))
                        ' Boxes that total zero get no row.
                        If total = 0D Then Continue For
                        ' Only the first row of a payer's group carries the payer, form and count;
                        ' later box rows leave them blank.
                        rep.Rows.Add({If(first, Convert.ToString(g.First()("P_NAME")), ""), If(first, f, ""), If(first, g.Count().ToString(), ""), b.Key, total.ToString("N2")})
                        first = False
                    Next
                    ' When every box totals zero, or the form has no amount boxes, one "0.00" row
                    ' still shows the payer and its form count.
                    If first Then rep.Rows.Add({Convert.ToString(g.First()("P_NAME")), f, g.Count().ToString(), "", "0.00"})
                Next
            Next
            ' The count covers only the groups shown, after the payer and recipient filters.
            rep.Totals = $"Forms ready to file: {forms}"
            Return rep
        End Function

#End Region

    End Class

End Namespace
