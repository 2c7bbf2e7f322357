Namespace ViewModel

    ''' <summary>
    ''' Form 1096 of a payer for one form type: the count and totals of the payer's finished, not
    ''' void forms in the form type's table, stored in IrsFormData1096 (one row a payer and form
    ''' type). The contact is the payer's (BusinessEntity).
    ''' </summary>
    Public Class IrsForm1096Vm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' Passes the recipient view model to the base class; UpdateTaxData later reads the payer's
        ''' id as CurrRecipientVm.ParentFilerVm.Id, so the 1096 belongs to that recipient's payer.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1096"
            End Get
        End Property

        Public ReadOnly Property F1096Instruction As String = "i1099gi.pdf"
        Public Property ContactName As String = String.Empty
        Public Property ContactNum As String = String.Empty
        Public Property ContactEmail As String = String.Empty
        Public Property ContactFaxNum As String = String.Empty
        Public Property TotalAmout As String = String.Empty
        Public Property Federal As String = String.Empty
        ''' <summary>
        ''' RetrieveTaxData sets this from the count it reads. UpdateTaxData stores it as box 3, and
        ''' Validator1096 rejects 0, so RetrieveTaxData must run for the checked form type before
        ''' validating and saving.
        ''' </summary>
        Public Property TotalForms As Integer

        ''' <summary>Per form table: the federal income tax withheld box and the boxes 1096 box 5 totals.</summary>
        Private Shared ReadOnly Boxes As New Dictionary(Of String, (Federal As String, Amounts As String())) From {
            {"IrsFormDataW2g", ("AmtFederalTax", {"AmtReportWinnings", "AmtWagerWinnings"})},
            {"IrsFormData1098", (Nothing, {"AmtMortgageInterest", "AmtPointPaid"})},
            {"IrsFormData1099b", ("AmtFederalTax", {"AmtProceeds", "AmtAggregateProfit", "AmtBartering"})},
            {"IrsFormData1099c", (Nothing, {"AmtDebt"})},
            {"IrsFormData1099Div", ("AmtFederalTax", {"AmtTotalDividends", "AmtTotalCapital", "AmtNonDividend", "AmtSection199A", "AmtExpenses", "AmtForeignTax",
                                                    "AmtCashLiquidation", "AmtNonCashLiquidation", "AmtExemptInterest"})},
            {"IrsFormData1099G", ("AmtFederalTax", {"AmtUnemployment", "AmtStateRefunds", "AmtRTAA", "AmtGrants", "AmtAgriculture", "AmtMarketGain"})},
            {"IrsFormData1099Int", ("FederalIncome", {"InterestIncome", "USSavingsAndTreas", "TaxExempt", "MarketDiscount", "BondPremium", "BondPremiumOnTreasury", "BondPremiumOnTaxExempt"})},
            {"IrsFormData1099Misc", ("AmtFederalIncomeTaxWithheld", {"AmtRent", "AmtRoyalties", "AmtOtherIncome", "AmtFishingBoatProceeds", "AmtMedicalPayments",
                                                                     "AmtSubstitutePayInLieuDivOrInt", "AmtCropInsuranceProceeds", "AmtGrossProceedsPaidAttorney",
                                                                     "AmtFishPurchased", "AmtSection409ADeferrals", "AmtExcessGoldParachutePmt", "AmtSection409AIncome"})},
            {"IrsFormData1099Nec", ("AmtFederalIncomeTaxWithheld", {"AmtNonECompensation"})},
            {"IrsFormData1099Patr", ("AmtFederalTax", {"AmtPatronage", "AmtNonPatronage", "AmtPerUnit", "AmtRedemption"})},
            {"IrsFormData1099R", ("AmtFederalTax", {"AmtGrossDistribution"})},
            {"IrsFormData5498", (Nothing, {"AmtIraContributions", "AmtRollover", "AmtRothIraConversion", "AmtRecharacterized", "AmtSEP", "AmtSIMPLE", "AmtRothIRA"})}}

        ''' <summary>
        ''' DtTax: one row (totalForms, FederalIncomeTaxWithheld, TotalAmount) of the payer's finished,
        ''' not void forms in the table formType, whose IsEFile is not notEfileFiling (2: all); no row
        ''' when there is none.
        ''' </summary>
        Public Overloads Function RetrieveTaxData(formType As String, filerId As String, notEfileFiling As Integer) As DataTable
            Dim box As (Federal As String, Amounts As String()) = Nothing
            ' A form type missing from Boxes gets no federal column and no amount columns, so both
            ' totals become the literal 0 and only the count is real. The lookup is
            ' case-sensitive, so a type that differs only in case also lands here, while the
            ' sqlite_master check below ignores case.
            If Not Boxes.TryGetValue(formType, box) Then box = (Nothing, {})
            ' For IrsFormData1099Nec this gives IFNULL(SUM(t.AmtFederalIncomeTaxWithheld), 0). For
            ' tables with no withheld box (1098, 1099-C, 5498) it is 0. The outer IFNULL turns a
            ' SUM over only NULL values into 0.
            Dim federal = If(box.Federal Is Nothing, "0", $"IFNULL(SUM(t.{box.Federal}), 0)")
            ' Each column gets its own IFNULL before the addition because in SQL one NULL makes
            ' the whole row's sum NULL. For IrsFormData1099Patr a row holding 100, NULL, 20 and
            ' NULL adds 120 instead of NULL.
            Dim total = If(box.Amounts.Length = 0, "0", "IFNULL(SUM(" & String.Join(" + ", box.Amounts.Select(Function(c) $"IFNULL(t.{c}, 0)")) & "), 0)")
            ' The form type goes into the SQL text as a table name, which cannot be a parameter.
            ' It is first matched against sqlite_master, ignoring case, and the name returned from
            ' there is what the query uses.
            Dim table = GetValue("SELECT name FROM sqlite_master WHERE type = 'table' AND name = @t COLLATE NOCASE;", Params("@t", formType))
            ' An unknown table throws instead of giving an empty result, so callers see a bad form
            ' type as an exception.
            If table Is Nothing Then Throw New ArgumentException("Unknown form type " & formType)
            ' Without GROUP BY the aggregate yields one row even when nothing matches; HAVING
            ' COUNT(*) > 0 removes it, so DtTax is empty when the payer has no qualifying forms.
            ' The IsEFile filter drops rows equal to @e, with NULL read as 0: 1 keeps 0 and NULL
            ' rows, and 0 keeps rows marked 1.
            DtTax = GetDetails($"SELECT COUNT(*) AS totalForms, {federal} AS FederalIncomeTaxWithheld, {total} AS TotalAmount
                FROM {table} t JOIN Recipient r ON r.Id = t.RecipientId
                WHERE r.FilerId = @f AND t.IsFinished = 1 AND IFNULL(t.IsVoid, 0) = 0 AND IFNULL(t.IsEFile, 0) <> @e HAVING COUNT(*) > 0;",
                Params("@f", filerId, "@e", notEfileFiling))
            ' An empty DtTax means no forms, so box 3 becomes 0 instead of reading a row that is
            ' not there.
            TotalForms = If(DtTax.Rows.Count = 0, 0, CInt(DtTax.Rows(0)("totalForms")))
            Return DtTax
        End Function

        ''' <summary>Saves the payer's 1096 of formType (the form type's table) and the contact.</summary>
        Public Overloads Function UpdateTaxData(formType As String) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' A blank form type stops before any database work and returns only this message.
            If String.IsNullOrEmpty(formType) Then
                errors("FormType") = "Check the type of form this 1096 summarizes."
                Return errors
            End If
            ' One parameter set serves the existence check, the insert and the update. @n is
            ' TotalForms as RetrieveTaxData last set it, and the two amounts come from the current
            ' text of Federal and TotalAmout.
            Dim p = Params("@f", CurrRecipientVm.ParentFilerVm.Id, "@t", formType, "@n", TotalForms, "@fed", Amount(ValidationList.TrimCommaSeparator(Federal)),
                           "@tot", Amount(ValidationList.TrimCommaSeparator(TotalAmout)), "@d", Now)
            Try
                ' There is one row per payer and form type: the first save inserts it, and later
                ' saves update that row in place.
                If CInt(GetValue("SELECT COUNT(*) FROM IrsFormData1096 WHERE FilerId = @f AND FormType = @t;", p)) = 0 Then
                    ' ClientId is one more than the highest in the whole table, so the first row
                    ' ever gets 1. IsFinished is set only here; the update below leaves it as it
                    ' was.
                    UpdateDetails("INSERT INTO IrsFormData1096 (FilerId, ClientId, FormType, TotalForms, AmtFederalTax, AmtTotal, IsFinished, DateModified)
                        VALUES (@f, (SELECT IFNULL(MAX(ClientId), 0) + 1 FROM IrsFormData1096), @t, @n, @fed, @tot, 1, @d);", p)
                Else
                    UpdateDetails("UPDATE IrsFormData1096 SET TotalForms = @n, AmtFederalTax = @fed, AmtTotal = @tot, DateModified = @d WHERE FilerId = @f AND FormType = @t;", p)
                End If
                ' The contact goes to the payer's BusinessEntity row, found through
                ' Filer.FilerEntityId, not to the 1096 row. It runs after the 1096 write, so an
                ' error there skips this statement.
                UpdateDetails("UPDATE BusinessEntity SET CompContactName = @cn, Phone = @ph, Fax = @fx, CompContactEmail = @em WHERE Id = (SELECT FilerEntityId FROM Filer WHERE Id = @f);",
                              Params("@cn", ContactName, "@ph", ContactNum, "@fx", ContactFaxNum, "@em", ContactEmail, "@f", CurrRecipientVm.ParentFilerVm.Id))
            Catch ex As SQLiteException
                ' Only SQLite errors become a message, under the Database key; other exceptions
                ' reach the caller.
                errors("Database") = "The form could not be saved: " & ex.Message
            End Try
            Return errors
        End Function

        ''' <summary>
        ''' The parameterless override passes an empty form type, so through this path the save
        ''' always returns the FormType message and writes nothing.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Return UpdateTaxData(String.Empty)
        End Function

    End Class

    ''' <summary>The 1096 rules checked before a save.</summary>
    Public Class Validator1096

        Public Function ValidForm(vm As IrsForm1096Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Box 3 needs at least one finished form, which depends on RetrieveTaxData having run
            ' for the checked type.
            If vm.TotalForms = 0 Then errors("TotalForms") = "Box 3: there are no finished forms of the checked type."
            ' VB string equality treats Nothing as empty, so a Nothing name fails here too.
            If vm.ContactName = String.Empty Then errors("ContactName") = "Enter the name of the person to contact."
            ' The phone is optional; a Nothing or empty value compares equal to empty and skips
            ' the check. Only digit characters are counted, so brackets, spaces and dashes are
            ' allowed, but a number with a leading 1 has 11 digits and fails.
            If vm.ContactNum <> String.Empty AndAlso vm.ContactNum.Count(AddressOf Char.IsDigit) <> 10 Then errors("Phone") = "The telephone number must have 10 digits."
            If vm.ContactFaxNum <> String.Empty AndAlso vm.ContactFaxNum.Count(AddressOf Char.IsDigit) <> 10 Then errors("Fax") = "The fax number must have 10 digits."
            If vm.ContactEmail <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(vm.ContactEmail, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then errors("Email") = "Enter a valid email address."
            Return errors
        End Function

    End Class

End Namespace
