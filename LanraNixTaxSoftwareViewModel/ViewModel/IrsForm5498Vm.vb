Namespace ViewModel

    ''' <summary>Form 5498, stored in IrsFormData5498. Amounts are the screen's text without commas; the RMD date is MM/DD/YYYY or "".</summary>
    Public Class IrsForm5498Vm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' The constructor only hands the recipient to BaseIrsFormVm; every box property starts
        ''' empty or False until the screen sets it.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData5498"
            End Get
        End Property

        ''' <summary>The instructions for Forms 1099-R and 5498 are one file.</summary>
        Public ReadOnly Property F1099RInstruction As String = "i1099r and 5498.pdf"

        ''' <summary>
        ''' IsVoid, IsCorrected, the four plan checkboxes and IsRmd are saved as Booleans under
        ''' upper-case column spellings (IsIRA, IsSEP, IsSIMPLE, IsRothIRA, IsRMD). The Amt* boxes
        ''' are saved only through Amounts().
        ''' </summary>
        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property AmtIraContributions As String = String.Empty
        Public Property AmtRollover As String = String.Empty
        Public Property AmtRothIraConversion As String = String.Empty
        Public Property AmtRecharacterized As String = String.Empty
        Public Property AmtFairMarket As String = String.Empty
        Public Property AmtLifeInsurance As String = String.Empty
        Public Property IsIra As Boolean
        Public Property IsSep As Boolean
        Public Property IsSimple As Boolean
        Public Property IsRothIra As Boolean
        Public Property AmtSep As String = String.Empty
        Public Property AmtSimple As String = String.Empty
        Public Property AmtRothIra As String = String.Empty
        Public Property IsRmd As Boolean
        ''' <summary>
        ''' DateRmd is the one field that goes through DateValue before it is saved. Validator5498
        ''' checks it with ValidationList.IsDate.
        ''' </summary>
        Public Property DateRmd As String = String.Empty
        Public Property AmtRmd As String = String.Empty
        Public Property AmtPostponed As String = String.Empty
        Public Property YearPostponed As String = String.Empty
        Public Property CodePostponed As String = String.Empty
        Public Property AmtRepayments As String = String.Empty
        Public Property CodeRepayments As String = String.Empty
        Public Property AmtAssetFairMarket As String = String.Empty
        Public Property CodeAsset As String = String.Empty

        ''' <summary>The amount boxes: column, box and text.</summary>
        Public Function Amounts() As (Column As String, Box As String, Value As String)()
            ' The first item of each tuple is the database column and the validator's error key,
            ' and it does not always match the property's spelling: AmtSep is saved as AmtSEP,
            ' AmtSimple as AmtSIMPLE, AmtRothIra as AmtRothIRA, AmtRmd as AmtRMD. UpdateTaxData
            ' and Validator5498 both walk this list, so a box added here is both saved and
            ' checked. Boxes 7, 11, 12a, 13b, 13c, 14b and 15b are not listed; their fields are
            ' saved directly.
            Return {("AmtIraContributions", "Box 1", AmtIraContributions), ("AmtRollover", "Box 2", AmtRollover),
                    ("AmtRothIraConversion", "Box 3", AmtRothIraConversion), ("AmtRecharacterized", "Box 4", AmtRecharacterized),
                    ("AmtFairMarket", "Box 5", AmtFairMarket), ("AmtLifeInsurance", "Box 6", AmtLifeInsurance), ("AmtSEP", "Box 8", AmtSep),
                    ("AmtSIMPLE", "Box 9", AmtSimple), ("AmtRothIRA", "Box 10", AmtRothIra), ("AmtRMD", "Box 12b", AmtRmd),
                    ("AmtPostponed", "Box 13a", AmtPostponed), ("AmtRepayments", "Box 14a", AmtRepayments), ("AmtAssetFairMarket", "Box 15a", AmtAssetFairMarket)}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' The non-amount fields, keyed by their column names.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsIRA", IsIra}, {"IsSEP", IsSep},
                {"IsSIMPLE", IsSimple}, {"IsRothIRA", IsRothIra}, {"IsRMD", IsRmd}, {"DateRMD", DateValue(DateRmd)}, {"YearPostponed", YearPostponed},
                {"CodePostponed", CodePostponed}, {"CodeRepayments", CodeRepayments}, {"CodeAsset", CodeAsset}}
            ' Assigning through the indexer (not the From initializer's Add) means a column that
            ' is already in values would be replaced rather than raise a duplicate-key error.
            For Each a In Amounts()
                values(a.Column) = Amount(a.Value)
            Next
            ' Whatever SaveTaxRow reports comes back to the caller unchanged.
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted5498(formName As String) As String
            ' The W-2G and W-2 models ask FormFlag for the same "IsPrinted" key.
            Return FormFlag("IsPrinted")
        End Function

    End Class

    ''' <summary>The 5498 rules checked before a save.</summary>
    Public Class Validator5498

        ''' <summary>
        ''' An empty result means every rule passed. Keys are column names (DateRMD, YearPostponed,
        ''' CodeAsset…), so a message can be tied to its box. A later rule that writes the same key
        ''' replaces the earlier message.
        ''' </summary>
        Public Function Valid(vm As IrsForm5498Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Every pattern below is anchored with ^ and $ so the whole text must match, and every
            ' one of them also accepts an empty string; emptiness is checked separately against
            ' the paired amount.
            Dim match = Function(value As String, pattern As String) Text.RegularExpressions.Regex.IsMatch(value, pattern)
            ' IsCorrected is passed along so that CheckAmounts can apply its own rule for
            ' corrected forms.
            ValidationList.CheckAmounts(errors, vm.Amounts(), vm.IsCorrected)
            If Not ValidationList.IsDate(vm.DateRmd) Then errors("DateRMD") = "Box 12a: enter the RMD date as MM/DD/YYYY."
            ' Fails when the text is not empty and not exactly four digits ("24" fails), or when
            ' Box 13a has a positive amount such as "500" while the year is empty. Any four digits
            ' pass; no range is checked.
            If Not match(vm.YearPostponed, "^(\d{4})?$") OrElse (ValidationList.IsPositive(vm.AmtPostponed) AndAlso vm.YearPostponed = String.Empty) Then
                errors("YearPostponed") = "Box 13b: enter the year of the postponed or late contribution as four digits."
            End If
            ' Letters, digits and hyphens of any length pass, so "PO" or a numbered code with
            ' hyphens is accepted, while a space or a period fails.
            If Not match(vm.CodePostponed, "^[A-Za-z0-9-]*$") OrElse (ValidationList.IsPositive(vm.AmtPostponed) AndAlso vm.CodePostponed = String.Empty) Then
                errors("CodePostponed") = "Box 13c: enter the code of the postponed or late contribution (PO, FD, EO, SC or the law's number)."
            End If
            ' Only the upper-case codes QR, DD or BA match exactly; "qr" fails.
            If Not match(vm.CodeRepayments, "^(QR|DD|BA)?$") OrElse (ValidationList.IsPositive(vm.AmtRepayments) AndAlso vm.CodeRepayments = String.Empty) Then
                errors("CodeRepayments") = "Box 14b: enter the repayment code QR, DD or BA."
            End If
            ' Zero to two upper-case letters from A to H: "AB" passes, "ABC" and "ab" fail. A
            ' positive Box 15a amount with no code also fails.
            If Not match(vm.CodeAsset, "^[A-H]{0,2}$") OrElse (ValidationList.IsPositive(vm.AmtAssetFairMarket) AndAlso vm.CodeAsset = String.Empty) Then
                errors("CodeAsset") = "Box 15b: enter one or two asset codes from A to H."
            End If
            Return errors
        End Function

    End Class

End Namespace
