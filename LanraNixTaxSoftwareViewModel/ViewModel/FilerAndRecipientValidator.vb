Imports System.Text.RegularExpressions

Namespace ViewModel

    ''' <summary>The rules for payer and recipient entries and for the payers' state IDs.</summary>
    Partial Public Class FilerAndRecipientValidator

        ''' <summary>State code → (pattern of the ID without dashes or spaces, the format in words).</summary>
        Private Shared ReadOnly StateIdFormats As New Dictionary(Of String, Tuple(Of String, String)) From {
            {"OR", Tuple.Create("^\d{8}$", "8 digits")},
            {"DC", Tuple.Create("^\d{12}$", "12 digits")},
            {"GA", Tuple.Create("^\d{7}[A-Z]{2}$", "7 digits followed by 2 letters")},
            {"IL", Tuple.Create("^\d{8}$", "8 digits")},
            {"KS", Tuple.Create("^036\d{9}F\d{2}$", "036, the payer's 9-digit EIN, F and 2 digits")},
            {"LA", Tuple.Create("^\d{7,10}$", "7 to 10 digits")},
            {"MA", Tuple.Create("^\d{9}$", "9 digits")},
            {"MI", Tuple.Create("^\d{9,10}$", "9 or 10 digits")},
            {"MN", Tuple.Create("^\d{7}$", "7 digits")},
            {"MS", Tuple.Create("^\d{8,11}$", "8 to 11 digits")},
            {"NC", Tuple.Create("^\d{9}$", "9 digits")},
            {"ND", Tuple.Create("^\d{6,10}$", "6 to 10 digits")},
            {"RI", Tuple.Create("^\d{9}$", "9 digits")},
            {"UT", Tuple.Create("^\d{11}WTH$", "11 digits followed by WTH")},
            {"VA", Tuple.Create("^\d{9}F\d{3}$", "the payer's 9-digit EIN, F and 3 digits")},
            {"VT", Tuple.Create("^WHT\d{8,9}$", "WHT followed by 8 or 9 digits")},
            {"WI", Tuple.Create("^036\d{12}$", "15 digits beginning with 036")},
            {"AR", Tuple.Create("^\d{8}$", "8 digits")},
            {"DE", Tuple.Create("^\d{9,10}$", "9 or 10 digits")},
            {"SC", Tuple.Create("^\d{8}$|^\d{9}$", "8 digits, or the payer's 9-digit EIN")}
        }

        ''' <summary>
        ''' The lookup is case-sensitive, so a null, lowercase or unlisted code gets the generic
        ''' message. For example, "KS" gives "The KS State ID must be 036, the payer's 9-digit EIN,
        ''' F and 2 digits."
        ''' </summary>
        Public Shared Function StateIdFormatMessage(stateCode As String) As String
            If stateCode Is Nothing OrElse Not StateIdFormats.ContainsKey(stateCode) Then Return "The State ID is not valid."
            Return $"The {stateCode} State ID must be {StateIdFormats(stateCode).Item2}."
        End Function

        Private Shared Function Digits(s As String) As String
            ' Keeps only digits, so "12-3456789" becomes "123456789", and Nothing becomes "".
            Return New String((If(s, String.Empty)).Where(AddressOf Char.IsDigit).ToArray())
        End Function

        ''' <summary>
        ''' Removes spaces and dashes and uppercases the ID before testing the pattern. For example,
        ''' an OR ID of "12-345 678" becomes "12345678" and passes, and "wht12345678" passes for VT.
        ''' The code must be a key of StateIdFormats.
        ''' </summary>
        Private Shared Function Matches(code As String, id As String) As Boolean
            Dim plain = Regex.Replace(If(id, String.Empty), "[\s-]", String.Empty).ToUpper()
            Return Regex.IsMatch(plain, StateIdFormats(code).Item1)
        End Function

        ''' <summary>True when the ID holds the EIN's 9 digits at index, or no EIN is known.</summary>
        Private Shared Function HoldsEin(id As String, ein As String, index As Integer) As Boolean
            Dim e = Digits(ein)
            ' An EIN without exactly 9 digits skips the check and returns True. Each caller runs
            ' Matches first with AndAlso, so the stripped ID is long enough for Substring. Example
            ' for KS: ID "036123456789F01" and EIN "12-3456789" give Substring(3, 9) =
            ' "123456789", which is equal.
            Return e.Length <> 9 OrElse Regex.Replace(id, "[\s-]", String.Empty).Substring(index, 9) = e
        End Function

        ''' <summary>An empty dictionary when the address is blank or well formed.</summary>
        Public Function EmailValid(email As String) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            If Not String.IsNullOrWhiteSpace(email) AndAlso
               Not Regex.IsMatch(email.Trim(), "^[^@\s]+@[^@\s]+\.[A-Za-z]{2,}$") Then
                errors("Email") = "Please enter a valid e-mail address (like name@example.com)."
            End If
            Return errors
        End Function

        ''' <summary>A TIN must hold 9 digits (dashes allowed), not all zero.</summary>
        Public Function TaxIdValid(taxId As String) As Boolean
            ' Spaces and dashes are removed first, so "123-45-6789" and "12-3456789" both pass.
            ' "000-00-0000" fails the all-zero test.
            Dim plain = Regex.Replace(If(taxId, String.Empty), "[\s-]", String.Empty)
            Return Regex.IsMatch(plain, "^\d{9}$") AndAlso plain <> "000000000"
        End Function

        ''' <summary>The errors of a payer's entries, keyed by field.</summary>
        Public Function Valid(filer As FilerVm) As Dictionary(Of String, String)
            ' The name error is added to the dictionary that ValidCommon returns, so one
            ' dictionary holds all of a payer's errors.
            Dim errors = ValidCommon(filer.TaxId, filer.EntityAddress, filer.ContactEmail)
            If String.IsNullOrWhiteSpace(filer.EntityName1) Then errors("Name") = "Please enter the payer's name."
            Return errors
        End Function

        ''' <summary>The errors of a recipient's entries, keyed by field.</summary>
        Public Function Valid(recipient As RecipientVm) As Dictionary(Of String, String)
            Dim errors = ValidCommon(recipient.TaxId, recipient.EntityAddress, recipient.Email)
            ' A recipient needs either a last name or a company name (EntityName2). A first name
            ' alone does not count.
            If String.IsNullOrWhiteSpace(recipient.PersonNameLast) AndAlso String.IsNullOrWhiteSpace(recipient.EntityName2) Then
                errors("Name") = "Please enter the recipient's last name or company name."
            End If
            Return errors
        End Function

        Private Function ValidCommon(taxId As String, address As AddressInfo, email As String) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            If Not TaxIdValid(taxId) Then errors("TaxId") = "The Tax ID (TIN) must be 9 digits, like 12-3456789 or 123-45-6789."
            ' The address object must be set, because its members are read without a null check.
            If String.IsNullOrWhiteSpace(address.AddressLine1) Then errors("Address") = "Please enter the street address."
            If String.IsNullOrWhiteSpace(address.City) Then errors("City") = "Please enter the city."
            ' State and ZIP are checked only when CountryCode is exactly "US", so foreign
            ' addresses skip both.
            If address.CountryCode = "US" Then
                ' The state must be two letters. An empty or null state fails.
                If Not Regex.IsMatch(If(address.StateOrProvince, String.Empty), "^[A-Za-z]{2}$") Then errors("State") = "Please choose the state."
                ' Accepts "12345", "123456789" and "12345-6789", and rejects "1234" or
                ' "12345-678".
                If Not Regex.IsMatch(If(address.PostalCode, String.Empty).Trim(), "^\d{5}(-?\d{4})?$") Then errors("PostalCode") = "The ZIP code must be 5 or 9 digits."
            End If
            ' The e-mail error goes in under EmailValid's key, "Email".
            For Each e In EmailValid(email)
                errors(e.Key) = e.Value
            Next
            Return errors
        End Function

        Public Function OregonStateID(id As String) As Boolean
            ' Each single-state check from here on delegates to Matches with its own code and
            ' pattern.
            Return Matches("OR", id)
        End Function

        Public Function WashingtonDcID(id As String) As Boolean
            Return Matches("DC", id)
        End Function

        Public Function GeorgiaID(id As String) As Boolean
            Return Matches("GA", id)
        End Function

        Public Function IllinoisID(id As String) As Boolean
            Return Matches("IL", id)
        End Function

        Public Function LouisianaID(id As String) As Boolean
            Return Matches("LA", id)
        End Function

        Public Function MassachusettsID(id As String) As Boolean
            Return Matches("MA", id)
        End Function

        Public Function MichiganID(id As String) As Boolean
            Return Matches("MI", id)
        End Function

        Public Function MinnesotaID(id As String) As Boolean
            Return Matches("MN", id)
        End Function

        Public Function MississippiStateID(id As String) As Boolean
            Return Matches("MS", id)
        End Function

        Public Function NorthCarolinaID(id As String) As Boolean
            Return Matches("NC", id)
        End Function

        Public Function NorthDakotaID(id As String) As Boolean
            Return Matches("ND", id)
        End Function

        Public Function RhodeIslandID(id As String) As Boolean
            Return Matches("RI", id)
        End Function

        Public Function UtahID(id As String) As Boolean
            Return Matches("UT", id)
        End Function

        Public Function VermontID(id As String) As Boolean
            Return Matches("VT", id)
        End Function

        Public Function WisconsinID(id As String) As Boolean
            Return Matches("WI", id)
        End Function

        Public Function ArkansasStateID(id As String) As Boolean
            Return Matches("AR", id)
        End Function

        Public Function DelawareStateID(id As String) As Boolean
            Return Matches("DE", id)
        End Function

        Public Function KansasID(id As String, ein As String) As Boolean
            ' The ID must fit the KS pattern, and the 9 digits after "036" must equal the payer's
            ' EIN when one is known.
            Return Matches("KS", id) AndAlso HoldsEin(id, ein, 3)
        End Function

        Public Function VirginiaID(id As String, ein As String) As Boolean
            ' For VA the EIN must be the ID's first 9 digits, before the "F".
            Return Matches("VA", id) AndAlso HoldsEin(id, ein, 0)
        End Function

        Public Function SouthCarolinaStateID(id As String, ein As String) As Boolean
            ' An 8-digit ID passes on its pattern alone. A 9-digit one must equal the payer's EIN,
            ' unless no 9-digit EIN is known.
            Return Matches("SC", id) AndAlso (Digits(id).Length = 8 OrElse HoldsEin(id, ein, 0))
        End Function

        ''' <summary>
        ''' True for a state the W-2 is filed with directly: the states of DirectStateFilingList but
        ''' Delaware, whose direct filing QueryBuilder.RemoveDirectStateFiling withdraws.
        ''' </summary>
        Public Function StateFilingDirectForW2(code As String) As Boolean
            ' The code is compared as given, with no trimming or case change, unlike
            ' IsDirectFilingState in the StateFiling part.
            If code = "DE" Then Return False
            Return [Enum].GetValues(GetType(Enums.DirectStateFilingList)).Cast(Of Enums.DirectStateFilingList)().Any(Function(s) LanraNix.Utilities.EnumUtil.GetEnumDescription(s) = code)
        End Function

    End Class

End Namespace
