Namespace ViewModel

    ''' <summary>
    ''' The two recipient lists of the form entry window, read from a form's table: recipients of
    ''' the payer with no finished form, and the finished forms (column 0 recipient id, 1 name),
    ''' in the order the recipients were added: the form screens find their row again by its place
    ''' after a recipient's name is edited.
    ''' </summary>
    Public Class DataListVm
        Inherits BaseVm

        Private Const NameSql As String = "CASE WHEN IFNULL(be.PersNameLast, '') <> '' THEN be.PersNameLast || IFNULL(', ' || NULLIF(be.PersNameFirst, ''), '')
                ELSE IFNULL(NULLIF(be.EntityName2, ''), be.EntityName1) END"

        Public Function GetRecipientsNotReady(filerId As Integer, tableName As String) As DataTable
            Return GetDetails($"SELECT r.Id AS RecipientId, {NameSql} AS Name FROM Recipient r JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                WHERE r.FilerId = @f AND IFNULL(be.IsDeleted, 0) = 0
                  AND NOT EXISTS (SELECT 1 FROM {tableName} t WHERE t.RecipientId = r.Id AND t.IsFinished = 1)
                ORDER BY r.Id;", Params("@f", filerId))
        End Function

        ''' <summary>filter: "All", "Paper" (forms not marked for e-file) or "E-file".</summary>
        Public Function GetRecipientsReady(filerId As Integer, tableName As String, filter As String) As DataTable
            Dim efile = If(filter.Contains("Paper"), " AND IFNULL(t.IsEFile, 0) = 0", If(filter.Contains("E-file"), " AND t.IsEFile = 1", ""))
            Return GetDetails($"SELECT r.Id AS RecipientId, {NameSql} AS Name, t.ClientId, t.AccountNumber AS Account
                FROM {tableName} t JOIN Recipient r ON r.Id = t.RecipientId JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                WHERE r.FilerId = @f AND t.IsFinished = 1{efile} ORDER BY r.Id, t.ClientId;", Params("@f", filerId))
        End Function

    End Class

End Namespace
