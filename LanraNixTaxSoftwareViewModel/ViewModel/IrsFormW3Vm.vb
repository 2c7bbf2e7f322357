Namespace ViewModel

    ''' <summary>
    ''' Form W-3 of a payer: the totals of its finished W-2s (IrsFormDataW2), all of them or those of
    ''' one state, and the W-3's own boxes stored in IrsFormDataW3 (one row a payer). The kind of
    ''' payer and employer and the contact are the payer's (BusinessEntity).
    ''' </summary>
    Public Class IrsFormW3Vm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' The constructor only hands the recipient to BaseIrsFormVm.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormDataW3"
            End Get
        End Property

        Public ReadOnly Property Fw2Instruction As String = "iw2-w3-w2c-w3c.pdf"
        Public Property Id As Integer
        ''' <summary>
        ''' DtTaxStates is replaced by RetrieveTaxStates: row 0 for all states, then one row per
        ''' state code and ID.
        ''' </summary>
        Public Property DtTaxStates As New DataTable

        Public Property ControlNo As String = String.Empty
        Public Property IsThirdPartySickPay As Boolean
        Public Property KindOfPayer As String = String.Empty
        Public Property KindOfEmployer As String = String.Empty
        Public Property Establishment As String = String.Empty
        Public Property OtherEin As String = String.Empty
        Public Property ContactPerson As String = String.Empty
        Public Property PhoneNum As String = String.Empty
        Public Property FaxNum As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property OfficeOnly As String = String.Empty
        Public Property Wages As String = String.Empty
        Public Property FedTax As String = String.Empty
        Public Property SsWages As String = String.Empty
        Public Property SsTax As String = String.Empty
        Public Property MedicareWagesTips As String = String.Empty
        Public Property MedicareTax As String = String.Empty
        Public Property SsTips As String = String.Empty
        Public Property AllocatedTips As String = String.Empty
        Public Property DependentCareBenefits As String = String.Empty
        Public Property NonqualifiedPlans As String = String.Empty
        Public Property DeferredCompensation As String = String.Empty
        Public Property IncomeBySickPay As String = String.Empty
        Public Property StateCode As String = String.Empty
        Public Property StateWages As String = String.Empty
        Public Property StateIncome As String = String.Empty
        Public Property LocalWages As String = String.Empty
        Public Property LocalIncome As String = String.Empty
        Public Property TotalW2 As String = String.Empty

        ''' <summary>Box 12 codes that W-3 box 12a totals as deferred compensation.</summary>
        Private Const DeferredCodes As String = "('D','E','F','G','H','S','Y','AA','BB','EE')"

        ''' <summary>The W-2s counted: finished, not void, of the paper/e-file choice (0 all, 1 paper, 2 e-file).</summary>
        Private Shared Function W2Filter(notEfileFiling As Integer) As String
            ' Each query using this text must supply @f. notEfileFiling 1 counts a null IsEFile as
            ' paper, 2 needs IsEFile exactly 1, and any other value adds no condition. A null
            ' IsVoid counts as not void.
            Return "w.FilerId = @f AND w.IsFinished = 1 AND IFNULL(w.IsVoid, 0) = 0" &
                If(notEfileFiling = 1, " AND IFNULL(w.IsEFile, 0) = 0", If(notEfileFiling = 2, " AND w.IsEFile = 1", ""))
        End Function

        ''' <summary>
        ''' DtTax: one row of the payer's W-2 totals and its stored W-3 boxes. With a state code only
        ''' the W-2s that name that state (and state ID) on either state line are totalled.
        ''' </summary>
        Public Overloads Sub RetrieveTaxData(filerId As Integer, notEfileFiling As Integer, state As String, stateId As Object)
            ' This builds, for example, "SUM(w.AmtWages) AS SumWages". The Sum* aliases are the
            ' same names UpdateTaxData saves.
            Dim sums As New List(Of String)
            For Each c In {"Wages", "FedIncomeTWH", "SSWages", "SSTWH", "MedicareWagesTips", "MedicareTWH", "SSTips", "AllocatedTips", "DependentCareBenefits", "NonqualifiedPlans"}
                sums.Add($"SUM(w.Amt{c}) AS Sum{c}")
            Next
            ' For each of the four Box 12 lines, the amount counts only when its code is in
            ' DeferredCodes, and IFNULL turns a null amount into 0 so it cannot null the whole
            ' sum. For example, CodeA 'D' with 1000 and CodeB 'C' with 50 adds 1000.
            Dim deferred = String.Join(" + ", "ABCD".Select(Function(l) $"CASE WHEN w.Code{l} IN {DeferredCodes} THEN IFNULL(w.Amt{l}, 0) ELSE 0 END"))
            ' An empty or Nothing state adds no filter. A W-2 matches if either of its lines has
            ' the state, and a null state ID is compared as '' so it matches an empty stateId.
            Dim stateFilter = If(String.IsNullOrEmpty(state), "", " AND ((w.StateCode1 = @s AND IFNULL(w.StateId1, '') = @i) OR (w.StateCode2 = @s AND IFNULL(w.StateId2, '') = @i))")
            ' The one-row table p keeps exactly one result row per payer even when no W-2 matches.
            ' The W-2 filter sits in the LEFT JOIN's ON clause, so that case yields W2Num 0 and
            ' NULL sums. IsSickPay takes the stored W-3 value first, then 1 if any counted W-2 has
            ' third-party sick pay, else 0. The w3 columns are bare columns in an aggregate query,
            ' which SQLite allows.
            DtTax = GetDetails($"SELECT @f AS FilerId, w3.ControlNo, COALESCE(w3.IsSickPay, MAX(IFNULL(w.IsThirdPartySickPay, 0)), 0) AS IsSickPay,
                    COUNT(w.Id) AS W2Num, w3.Establishment, {String.Join(", ", sums)}, w3.ThirdPartySickPay, w3.AmtThirdPartyIncomeTax,
                    w3.OtherEIN, SUM({deferred}) AS SumDeferred
                FROM (SELECT @f AS FilerId) p LEFT JOIN IrsFormDataW2 w ON {W2Filter(notEfileFiling)}{stateFilter}
                LEFT JOIN IrsFormDataW3 w3 ON w3.FilerId = p.FilerId;",
                Params("@f", filerId, "@s", If(state, ""), "@i", If(stateId, "").ToString()))
        End Sub

        ''' <summary>DtTaxStates: row Id 0 is all states; then one row a state code and state ID of the W-2s.</summary>
        Public Sub RetrieveTaxStates(filerId As Integer, notEfileFiling As Integer)
            DtTaxStates = GetDetails($"SELECT 0 AS Id, 'All' AS StateCode, '' AS StateId, NULL AS StateTax, NULL AS StateWages, NULL AS LocalWages, NULL AS LocalTax
                UNION ALL
                SELECT ROW_NUMBER() OVER (ORDER BY StateCode, StateId), StateCode, StateId, SUM(StateTax), SUM(StateWages), SUM(LocalWages), SUM(LocalTax) FROM (
                    SELECT w.StateCode1 AS StateCode, IFNULL(w.StateId1, '') AS StateId, w.AmtStateIncome1 AS StateTax, w.AmtStateWages1 AS StateWages,
                        w.AmtLocalWages1 AS LocalWages, w.AmtLocalIncome1 AS LocalTax FROM IrsFormDataW2 w WHERE {W2Filter(notEfileFiling)} AND IFNULL(w.StateCode1, '') <> ''
                    UNION ALL
                    SELECT w.StateCode2, IFNULL(w.StateId2, ''), w.AmtStateIncome2, w.AmtStateWages2, w.AmtLocalWages2, w.AmtLocalIncome2
                        FROM IrsFormDataW2 w WHERE {W2Filter(notEfileFiling)} AND IFNULL(w.StateCode2, '') <> '')
                GROUP BY StateCode, StateId;", Params("@f", filerId))
        End Sub

        ''' <summary>Saves the payer's W-3 row (the totals shown and the W-3's own boxes) and its kinds and contact.</summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' The keys carry "@" because this dictionary is also the SQL parameter set. A TotalW2
            ' of "3" becomes 3, while non-numeric text makes CInt throw before the Try.
            ' DateModified takes the local Now.
            Dim values As New Dictionary(Of String, Object) From {
                {"@FilerId", CurrRecipientVm.ParentFilerVm.Id}, {"@ControlNo", ControlNo}, {"@W2Num", If(TotalW2 = String.Empty, 0, CInt(TotalW2))},
                {"@Establishment", Establishment}, {"@OtherEIN", OtherEin}, {"@IsSickPay", IsThirdPartySickPay},
                {"@AmtThirdPartyIncomeTax", Amount(ValidationList.TrimCommaSeparator(IncomeBySickPay))}, {"@DateModified", Now}}
            ' Each W-3 total is comma-trimmed, converted by Amount, and stored under the Sum*
            ' column that RetrieveTaxData reads back.
            For Each s In {("SumWages", Wages), ("SumFedIncomeTWH", FedTax), ("SumSSWages", SsWages), ("SumSSTWH", SsTax), ("SumMedicareWagesTips", MedicareWagesTips),
                           ("SumMedicareTWH", MedicareTax), ("SumSSTips", SsTips), ("SumAllocatedTips", AllocatedTips), ("SumDependentCareBenefits", DependentCareBenefits),
                           ("SumNonqualifiedPlans", NonqualifiedPlans), ("SumDeferred", DeferredCompensation)}
                values("@" & s.Item1) = Amount(ValidationList.TrimCommaSeparator(s.Item2))
            Next
            ' "@FilerId" becomes "FilerId". cols and values.Keys come from the same dictionary's
            ' enumeration, so the INSERT's column list and value list line up.
            Dim cols = values.Keys.Select(Function(k) k.Substring(1)).ToList()
            Dim errors As New Dictionary(Of String, String)
            Try
                ' With no row for the payer, the row is inserted with ClientId set from the same
                ' @FilerId and IsFinished 1. Otherwise every column in values is updated, FilerId
                ' included.
                If CInt(GetValue("SELECT COUNT(*) FROM IrsFormDataW3 WHERE FilerId = @FilerId;", values)) = 0 Then
                    UpdateDetails($"INSERT INTO IrsFormDataW3 ({String.Join(", ", cols)}, ClientId, IsFinished) VALUES ({String.Join(", ", values.Keys)}, @FilerId, 1);", values)
                Else
                    UpdateDetails($"UPDATE IrsFormDataW3 SET {String.Join(", ", cols.Select(Function(c) c & " = @" & c))} WHERE FilerId = @FilerId;", values)
                End If
                ' The payer's BusinessEntity row is found through Filer.FilerEntityId. If this
                ' statement fails, the W-3 row just written stays written and the error is still
                ' reported.
                UpdateDetails("UPDATE BusinessEntity SET CompKindOfPayer = @kp, CompKindOfEmployer = @ke, CompContactName = @cn, Phone = @ph, Fax = @fx, CompContactEmail = @em
                    WHERE Id = (SELECT FilerEntityId FROM Filer WHERE Id = @f);",
                    Params("@kp", KindOfPayer, "@ke", KindOfEmployer, "@cn", ContactPerson, "@ph", PhoneNum, "@fx", FaxNum, "@em", Email, "@f", CurrRecipientVm.ParentFilerVm.Id))
            Catch ex As SQLiteException
                ' Only SQLiteException is caught. Its message comes back under "Database", in the
                ' same dictionary shape the validators use.
                errors("Database") = "The form could not be saved: " & ex.Message
            End Try
            Return errors
        End Function

    End Class

    ''' <summary>The W-3 rules checked before a save.</summary>
    Public Class W3Validator

        Public Function Valid(vm As IrsFormW3Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' TotalW2 carries the count of finished W-2s, so an empty value or "0" means there is
            ' nothing to total.
            If vm.TotalW2 = String.Empty OrElse vm.TotalW2 = "0" Then errors("W2Num") = "Box c: the payer has no finished W-2 to total."
            If vm.KindOfPayer = String.Empty Then errors("KindOfPayer") = "Box b: check the kind of payer."
            If vm.KindOfEmployer = String.Empty Then errors("KindOfEmployer") = "Box b: check the kind of employer."
            ' The EIN pattern is two digits, an optional hyphen, then seven digits: "12-3456789"
            ' and "123456789" pass, "1-23456789" fails.
            If vm.OtherEin <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(vm.OtherEin, "^\d{2}-?\d{7}$") Then errors("OtherEIN") = "Box h: enter a nine-digit EIN."
            ' Only the length is compared: at most four characters of any kind.
            If vm.Establishment.Length > 4 Then errors("Establishment") = "Box d: the establishment number has at most 4 digits."
            ' The key matches the AmtThirdPartyIncomeTax column that UpdateTaxData fills from
            ' IncomeBySickPay. The Box 1–11 totals get no rule here.
            If Not ValidationList.IsAmount(vm.IncomeBySickPay) Then errors("AmtThirdPartyIncomeTax") = "Box 14: enter an amount."
            Return errors
        End Function

    End Class

End Namespace
