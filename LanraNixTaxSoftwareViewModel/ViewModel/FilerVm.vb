Namespace ViewModel

    ''' <summary>
    ''' A payer (a Filer row and its BusinessEntity) and its recipients. The TIN is kept decrypted
    ''' here and stored encrypted.
    ''' </summary>
    Public Class FilerVm
        Inherits BaseVm

        ''' <summary>
        ''' Id 0 marks a payer that has not been saved, which Save uses to choose between insert and
        ''' update.
        ''' </summary>
        Public Property Id As Integer
        Public Property BusinessEntityId As Integer
        ''' <summary>
        ''' Held decrypted. Fill decrypts it on load and BusinessEntityRow encrypts it on write.
        ''' </summary>
        Public Property TaxId As String = String.Empty
        Public Property IsTaxIdSsn As Boolean
        Public Property EntityName1 As String = String.Empty
        Public Property EntityName2 As String = String.Empty
        Public Property CompOfficeCode As String = String.Empty
        Public Property Fax As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property ContactPerson As String = String.Empty
        Public Property ContactEmail As String = String.Empty
        Public Property KindOfPayer As String = String.Empty
        Public Property KindOfEmployer As String = String.Empty
        ''' <summary>
        ''' Set either by GetPayerRecipientData from the loaded list or by MdiHostVm.GetFilers from
        ''' a COUNT query.
        ''' </summary>
        Public Property CountOfRecipients As Integer
        Public Property EntityAddress As New AddressInfo
        Public Property Phone As New PhoneNumberVm
        ''' <summary>
        ''' GetPayerRecipientData assigns a new list instead of clearing this one, so anything that
        ''' still holds the old list keeps the old recipients.
        ''' </summary>
        Public Property Recipients As New BindingList(Of RecipientVm)
        ''' <summary>1 after the Filer dialog saved this payer, so its screen reloads it.</summary>
        Public Property Reload As Integer

        Public ReadOnly Property LocationAndName As String
            Get
                ' With an office code this gives, for example, "NY1 - Acme Inc"; without one it
                ' gives just the name.
                Return If(String.IsNullOrEmpty(CompOfficeCode), EntityName1, CompOfficeCode & " - " & EntityName1)
            End Get
        End Property

        Public Sub New()
        End Sub

        ''' <summary>Loads payer filerId; the last argument is not used.</summary>
        Public Sub New(currentMdiHostVm As MdiHostVm, filerId As Integer, unused As String)
            ' When no such payer exists, GetData returns Nothing and leaves the fields at their
            ' defaults, with Id 0.
            GetData(filerId)
        End Sub

        ''' <summary>
        ''' b.* brings the entity's own Id, which Fill reads as BusinessEntityId; the Filer Id is
        ''' aliased as FilerId. Payers whose entity is marked deleted are left out. Callers append "
        ''' AND ..." or " ORDER BY ...".
        ''' </summary>
        Friend Const SelectSql As String =
            "SELECT f.Id AS FilerId, b.* FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId " &
            "WHERE IFNULL(b.IsDeleted, 0) = 0"

        Friend Sub Fill(r As DataRow)
            ' The row must carry every column read here, because the DataRow indexer throws for a
            ' column it lacks.
            Id = CInt(r("FilerId"))
            BusinessEntityId = CInt(r("Id"))
            TaxId = DataEncryption.Decrypt(Text(r, "TaxId"))
            ' The flag is read as text, so both a "True" and a "1" value count as SSN, and any
            ' other value counts as not SSN.
            IsTaxIdSsn = Text(r, "IsTaxIdSSN") = "True" OrElse Text(r, "IsTaxIdSSN") = "1"
            EntityName1 = Text(r, "EntityName1")
            EntityName2 = Text(r, "EntityName2")
            CompOfficeCode = Text(r, "CompOfficeCode")
            EntityAddress = AddressInfo.FromRow(r)
            Phone = New PhoneNumberVm With {.Number = Text(r, "Phone")}
            Fax = Text(r, "Fax")
            Email = Text(r, "Email")
            ContactPerson = Text(r, "CompContactName")
            ContactEmail = Text(r, "CompContactEmail")
            KindOfPayer = Text(r, "CompKindOfPayer")
            KindOfEmployer = Text(r, "CompKindOfEmployer")
        End Sub

        Friend Shared Function Text(r As DataRow, column As String) As String
            ' DBNull becomes "", so the properties never hold Nothing after a load.
            Return If(IsDBNull(r(column)), String.Empty, r(column).ToString())
        End Function

        ''' <summary>Loads payer id and its recipients into this object; Nothing when it is gone.</summary>
        Public Function GetData(id As Integer) As FilerVm
            ' Loads the payer first and returns early, before the recipients, when the payer is
            ' missing or its entity is marked deleted.
            Dim dt = GetDetails(SelectSql & " AND f.Id = @id;", Params("@id", id))
            If dt.Rows.Count = 0 Then Return Nothing
            Fill(dt.Rows(0))
            GetPayerRecipientData(id)
            Return Me
        End Function

        Public Sub GetPayerRecipientData(id As Integer)
            Dim list As New BindingList(Of RecipientVm)
            ' The recipients are ordered by last name, then first name, then company name.
            For Each r As DataRow In GetDetails(RecipientVm.SelectSql & " WHERE r.FilerId = @id ORDER BY b.PersNameLast, b.PersNameFirst, b.EntityName2;", Params("@id", id)).Rows
                ' ParentFilerVm is set first, so that a recipient's Save inserts it under this
                ' payer.
                Dim rv As New RecipientVm With {.ParentFilerVm = Me}
                rv.Fill(r)
                list.Add(rv)
            Next
            Recipients = list
            CountOfRecipients = list.Count
        End Sub

        ''' <summary>Inserts the payer when Id is 0, else updates it.</summary>
        Public Sub Save()
            If Id = 0 Then
                ' The BusinessEntity row is inserted first because the Filer row stores its Id.
                BusinessEntityId = BusinessEntityRow.Insert(Me)
                UpdateDetails("INSERT INTO Filer (FilerEntityId) VALUES (@e);", Params("@e", BusinessEntityId))
                ' Reads back the new Filer's Id by its entity Id, which only this new Filer row
                ' references.
                Id = CInt(GetValue("SELECT Id FROM Filer WHERE FilerEntityId = @e;", Params("@e", BusinessEntityId)))
            Else
                BusinessEntityRow.Update(Me, BusinessEntityId)
            End If
        End Sub

        ''' <summary>Removes the payer with its recipients, their forms and its state IDs.</summary>
        Public Sub Delete()
            Dim p = Params("@id", Id)
            ' Finds every table whose name begins with IrsFormData, so form tables not named
            ' elsewhere are emptied of this payer's forms as well.
            For Each t As DataRow In GetDetails("SELECT name FROM sqlite_master WHERE type = 'table' AND name LIKE 'IrsFormData%';").Rows
                UpdateDetails("DELETE FROM " & t(0).ToString() & " WHERE FilerId = @id;", p)
            Next
            ' The BusinessEntity delete runs first because its subqueries read Recipient and
            ' Filer. If those rows were removed earlier, the entities would stay behind.
            UpdateDetails("DELETE FROM BusinessEntity WHERE Id IN (SELECT RecipientEntityId FROM Recipient WHERE FilerId = @id) " &
                          "OR Id IN (SELECT FilerEntityId FROM Filer WHERE Id = @id); " &
                          "DELETE FROM Recipient WHERE FilerId = @id; DELETE FROM FilerStateId WHERE FilerId = @id; " &
                          "DELETE FROM Filer WHERE Id = @id;", p)
        End Sub

    End Class

    ''' <summary>A recipient (a Recipient row and its BusinessEntity) of a payer.</summary>
    Public Class RecipientVm
        Inherits BaseVm

        Public Property Id As Integer
        Public Property BusinessEntityId As Integer
        Public Property TaxId As String = String.Empty
        ''' <summary>
        ''' New recipients default to an SSN, while a new FilerVm defaults to False.
        ''' </summary>
        Public Property IsTaxIdSsn As Boolean = True
        Public Property PersonNameFirst As String = String.Empty
        Public Property PersonNameMiddle As String = String.Empty
        Public Property PersonNameLast As String = String.Empty
        Public Property PersonNameSuffix As String = String.Empty
        ''' <summary>The recipient's company name.</summary>
        Public Property EntityName2 As String = String.Empty
        ''' <summary>An alternate name line.</summary>
        Public Property EntityName1 As String = String.Empty
        Public Property ParentCompany As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property EntityAddress As New AddressInfo
        Public Property Phone As New PhoneNumberVm
        Public Property ParentFilerVm As FilerVm

        ''' <summary>The person's name, or the company name when there is none.</summary>
        Public ReadOnly Property AllName As String
            Get
                ' Blank parts are skipped. For example, "Ann", "", "Lee", "Jr" give "Ann Lee Jr".
                Dim person = String.Join(" ", {PersonNameFirst, PersonNameMiddle, PersonNameLast, PersonNameSuffix}.Where(Function(s) Not String.IsNullOrWhiteSpace(s)))
                ' With no name part filled, the company name (EntityName2) is used.
                Return If(person = String.Empty, EntityName2, person)
            End Get
        End Property

        Public ReadOnly Property TaxIdAndEntityName As String
            Get
                ' The TIN and the name are joined by one space, for example "123456789 Ann Lee".
                Return TaxId & " " & AllName
            End Get
        End Property

        Public ReadOnly Property AvailableCompanyName As String
            Get
                Return EntityName2
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(currentMdiHostVm As MdiHostVm, parentFiler As FilerVm, recipientId As Integer)
            ParentFilerVm = parentFiler
            ' When no row matches, the fields stay at their defaults with Id 0, so a later Save
            ' would insert a new recipient.
            Dim dt = GetDetails(SelectSql & " WHERE r.Id = @id;", Params("@id", recipientId))
            If dt.Rows.Count > 0 Then Fill(dt.Rows(0))
        End Sub

        ''' <summary>
        ''' The query has no WHERE clause of its own, so callers append " WHERE ...".
        ''' </summary>
        Friend Const SelectSql As String =
            "SELECT r.Id AS RecipientId, b.* FROM Recipient r INNER JOIN BusinessEntity b ON b.Id = r.RecipientEntityId"

        Friend Sub Fill(r As DataRow)
            Id = CInt(r("RecipientId"))
            BusinessEntityId = CInt(r("Id"))
            TaxId = DataEncryption.Decrypt(FilerVm.Text(r, "TaxId"))
            IsTaxIdSsn = FilerVm.Text(r, "IsTaxIdSSN") = "True" OrElse FilerVm.Text(r, "IsTaxIdSSN") = "1"
            PersonNameFirst = FilerVm.Text(r, "PersNameFirst")
            PersonNameMiddle = FilerVm.Text(r, "PersNameMiddle")
            PersonNameLast = FilerVm.Text(r, "PersNameLast")
            PersonNameSuffix = FilerVm.Text(r, "PersNameSuffix")
            EntityName1 = FilerVm.Text(r, "EntityName1")
            EntityName2 = FilerVm.Text(r, "EntityName2")
            ' ParentCompany is filled from the same company name, EntityName2.
            ParentCompany = EntityName2
            Email = FilerVm.Text(r, "Email")
            EntityAddress = AddressInfo.FromRow(r)
            Phone = New PhoneNumberVm With {.Number = FilerVm.Text(r, "Phone")}
        End Sub

        ''' <summary>Inserts the recipient under ParentFilerVm when Id is 0, else updates it.</summary>
        Public Sub Save()
            If Id = 0 Then
                BusinessEntityId = BusinessEntityRow.Insert(Me)
                ' ParentFilerVm must be set and saved before this, because its Id becomes the new
                ' recipient's FilerId.
                UpdateDetails("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@e, @f);", Params("@e", BusinessEntityId, "@f", ParentFilerVm.Id))
                ' Reads back the new Recipient's Id by its freshly inserted entity Id.
                Id = CInt(GetValue("SELECT Id FROM Recipient WHERE RecipientEntityId = @e;", Params("@e", BusinessEntityId)))
            Else
                BusinessEntityRow.Update(Me, BusinessEntityId)
            End If
        End Sub

    End Class

    ''' <summary>Writes a payer or a recipient into its BusinessEntity row.</summary>
    Friend Module BusinessEntityRow

        ''' <summary>
        ''' Insert and Update build their parameter names from this list, so every column here needs
        ''' a matching "@" key in Values.
        ''' </summary>
        Private Const Columns As String = "EntityName1, EntityName2, CompOfficeCode, TaxId, AddressStreetLine1, AddressStreetLine2, AddressCity, " &
            "AddressStateOrProvince, AddressCountryCode, AddressPostalCode, Phone, Fax, Email, PersNameFirst, PersNameLast, PersNameMiddle, " &
            "PersNameSuffix, IsTaxIdSSN, CompContactName, CompContactEmail, CompKindOfPayer, CompKindOfEmployer"

        ''' <summary>
        ''' e is typed Object and its members are resolved at run time, so it must expose the
        ''' members read here, as FilerVm and RecipientVm do. Fields that only one of the two types
        ''' has are written as Nothing for the other.
        ''' </summary>
        Private Function Values(e As Object) As Dictionary(Of String, Object)
            Dim f = TryCast(e, FilerVm)
            Dim r = TryCast(e, RecipientVm)
            Dim a As AddressInfo = e.EntityAddress
            Return BaseVm.Params("@EntityName1", e.EntityName1, "@EntityName2", e.EntityName2,
                                 "@CompOfficeCode", If(f Is Nothing, Nothing, f.CompOfficeCode),
                                 "@TaxId", DataEncryption.Encrypt(StringUtil.GetFormattedTaxId(e.TaxId, e.IsTaxIdSsn)),
                                 "@AddressStreetLine1", a.AddressLine1, "@AddressStreetLine2", a.AddressLine2, "@AddressCity", a.City,
                                 "@AddressStateOrProvince", a.StateOrProvince, "@AddressCountryCode", a.CountryCode, "@AddressPostalCode", a.PostalCode,
                                 "@Phone", e.Phone.Number, "@Fax", If(f Is Nothing, Nothing, f.Fax), "@Email", e.Email,
                                 "@PersNameFirst", If(r Is Nothing, Nothing, r.PersonNameFirst), "@PersNameLast", If(r Is Nothing, Nothing, r.PersonNameLast),
                                 "@PersNameMiddle", If(r Is Nothing, Nothing, r.PersonNameMiddle), "@PersNameSuffix", If(r Is Nothing, Nothing, r.PersonNameSuffix),
                                 "@IsTaxIdSSN", If(CBool(e.IsTaxIdSsn), 1, 0),
                                 "@CompContactName", If(f Is Nothing, Nothing, f.ContactPerson), "@CompContactEmail", If(f Is Nothing, Nothing, f.ContactEmail),
                                 "@CompKindOfPayer", If(f Is Nothing, Nothing, f.KindOfPayer), "@CompKindOfEmployer", If(f Is Nothing, Nothing, f.KindOfEmployer))
        End Function

        Public Function Insert(e As Object) As Integer
            Dim vm As New BaseVm
            Dim names = Columns.Split(","c).Select(Function(c) c.Trim())
            ' The column list and the "@" names come from Columns. last_insert_rowid() in the same
            ' call returns the new entity's Id.
            Return CInt(vm.GetValue("INSERT INTO BusinessEntity (" & Columns & ") VALUES (" & String.Join(", ", names.Select(Function(c) "@" & c)) & "); " &
                                    "SELECT last_insert_rowid();", Values(e)))
        End Function

        Public Sub Update(e As Object, id As Integer)
            Dim p = Values(e)
            ' Id is added after Values so the WHERE clause can bind it.
            p("@Id") = id
            Dim names = Columns.Split(","c).Select(Function(c) c.Trim())
            ' Every column is rewritten, so fields that the passed type does not have are set to
            ' NULL.
            Call New BaseVm().UpdateDetails("UPDATE BusinessEntity SET " & String.Join(", ", names.Select(Function(c) c & " = @" & c)) & " WHERE Id = @Id;", p)
        End Sub

    End Module

    Public Class AddressInfo
        Public Property AddressLine1 As String = String.Empty
        Public Property AddressLine2 As String = String.Empty
        Public Property City As String = String.Empty
        Public Property StateOrProvince As String = String.Empty
        Public Property PostalCode As String = String.Empty
        ''' <summary>
        ''' Defaults to "US", so a new address gets the US state and ZIP checks in ValidCommon.
        ''' </summary>
        Public Property CountryCode As String = "US"

        Public ReadOnly Property AddressLines1And2 As String
            Get
                ' There is no check for a blank second line, so "1 Main St" with no second line
                ' gives "1 Main St, ".
                Return AddressLine1 & ", " & AddressLine2
            End Get
        End Property

        Public ReadOnly Property CityProvincePostal As String
            Get
                ' For example, "Austin, TX 78701".
                Return City & ", " & StateOrProvince & " " & PostalCode
            End Get
        End Property

        Friend Shared Function FromRow(r As DataRow) As AddressInfo
            Dim country = FilerVm.Text(r, "AddressCountryCode")
            Return New AddressInfo With {.AddressLine1 = FilerVm.Text(r, "AddressStreetLine1"), .AddressLine2 = FilerVm.Text(r, "AddressStreetLine2"),
                .City = FilerVm.Text(r, "AddressCity"), .StateOrProvince = FilerVm.Text(r, "AddressStateOrProvince"),
                .PostalCode = FilerVm.Text(r, "AddressPostalCode"), .CountryCode = If(country = String.Empty, "US", country)}
        End Function
    End Class

    Public Class PhoneNumberVm
        Public Property Number As String = String.Empty
    End Class

    ''' <summary>A payer's state IDs (table FilerStateId).</summary>
    Public Class StateCodeVm
        Inherits BaseVm

        Public Property FilerId As Integer
        Public Property FilerEin As String = String.Empty
        Public Property StateId As String = String.Empty
        Public Property StateCode As String = String.Empty
        ''' <summary>
        ''' The FilerStateId row id that Delete removes.
        ''' </summary>
        Public Property SId As Integer
        Public Property StateIdErrorTitle As String = " State ID"

        Private _stateIdErrorMsg As String
        ''' <summary>The format the state's ID must have, unless set otherwise.</summary>
        Public Property StateIdErrorMsg As String
            Get
                ' Only Nothing falls back to the state's format message. An empty string that has
                ' been set is returned as it is.
                Return If(_stateIdErrorMsg, FilerAndRecipientValidator.StateIdFormatMessage(StateCode))
            End Get
            Set(value As String)
                _stateIdErrorMsg = value
            End Set
        End Property

        Public Function GetStateByStateCode(code As String, filerId As Integer) As DataTable
            ' The given code is trimmed and uppercased in SQL, while the stored StateCode is
            ' compared as stored.
            Return GetDetails("SELECT Id, StateCode, StateId AS StateID FROM FilerStateId WHERE FilerId = @f AND StateCode = UPPER(TRIM(@c));", Params("@f", filerId, "@c", code))
        End Function

        ''' <summary>The payer's IDs: the hidden row id, the state code, the ID.</summary>
        Public Function GetStateTaxData() As DataTable
            ' Aliases the code and ID columns with spaces in their names, orders the rows by state
            ' code, and keeps Id so that a selected row can be deleted by it.
            Return GetDetails("SELECT Id, StateCode AS [State Code], StateId AS [State ID] FROM FilerStateId WHERE FilerId = @f ORDER BY StateCode;", Params("@f", FilerId))
        End Function

        Public Function GetStateCode() As DataTable
            Return GetDetails("SELECT Id, StateCode, StateId FROM FilerStateId WHERE FilerId = @f;", Params("@f", FilerId))
        End Function

        Public Sub SaveStateCode()
            UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, @c, @s);", Params("@f", FilerId, "@c", StateCode, "@s", StateId))
        End Sub

        Public Sub UpdateStateCode()
            ' Finds the row by payer and state code rather than by SId.
            UpdateDetails("UPDATE FilerStateId SET StateId = @s WHERE FilerId = @f AND StateCode = @c;", Params("@f", FilerId, "@c", StateCode, "@s", StateId))
        End Sub

        ''' <summary>Writes the ID into the state boxes of this payer's saved forms that name the state.</summary>
        Public Sub UpdateStateIdTaxForms()
            ' The same three parameters serve every statement in the batch built below.
            Dim p = Params("@f", FilerId, "@c", StateCode, "@s", StateId)
            Dim sql As New Text.StringBuilder
            For Each t In {"IrsFormData1099b", "IrsFormData1099Div", "IrsFormData1099G", "IrsFormData1099Int", "IrsFormData1099R"}
                ' Each form has two state slots, and each slot gets the new ID only where its
                ' state column equals this code.
                sql.Append($"UPDATE {t} SET StateIDNo1 = @s WHERE FilerId = @f AND State1 = @c; UPDATE {t} SET StateIDNo2 = @s WHERE FilerId = @f AND State2 = @c; ")
            Next
            For Each t In {"IrsFormData1099Misc", "IrsFormData1099Nec"}
                sql.Append($"UPDATE {t} SET PayerStateCode01 = @s WHERE FilerId = @f AND StateCode01 = @c; UPDATE {t} SET PayerStateCode02 = @s WHERE FilerId = @f AND StateCode02 = @c; ")
            Next
            sql.Append("UPDATE IrsFormDataW2 SET StateId1 = @s WHERE FilerId = @f AND StateCode1 = @c; UPDATE IrsFormDataW2 SET StateId2 = @s WHERE FilerId = @f AND StateCode2 = @c; ")
            ' W-2G has one slot, and it is matched on its StateName column against the code.
            sql.Append("UPDATE IrsFormDataW2g SET StateId1 = @s WHERE FilerId = @f AND StateName = @c;")
            ' All the updates are sent together in one UpdateDetails call.
            UpdateDetails(sql.ToString(), p)
        End Sub

        Public Sub Delete()
            UpdateDetails("DELETE FROM FilerStateId WHERE Id = @id;", Params("@id", SId))
        End Sub

    End Class

    Partial Public Class MdiHostVm

        ''' <summary>Loads the payers (without recipients) into Filers; returns how many.</summary>
        Public Function GetFilers() As Integer
            ' Clears the list before filling it, so calling this again replaces the payers instead
            ' of adding to them.
            Filers.Clear()
            For Each r As DataRow In GetDetails(FilerVm.SelectSql & " ORDER BY b.EntityName1, f.Id;").Rows
                Dim f As New FilerVm
                f.Fill(r)
                ' Runs one COUNT query per payer, because recipients are not loaded here.
                f.CountOfRecipients = CInt(GetValue("SELECT COUNT(*) FROM Recipient WHERE FilerId = @f;", Params("@f", f.Id)))
                Filers.Add(f)
            Next
            Return Filers.Count
        End Function

        ''' <summary>Loads the payers with their recipients.</summary>
        Public Sub GetData()
            GetFilers()
            For Each f In Filers
                ' Loads each payer's recipients after GetFilers, and replaces each payer's
                ' Recipients list with a new one.
                f.GetPayerRecipientData(f.Id)
            Next
        End Sub

    End Class

End Namespace
