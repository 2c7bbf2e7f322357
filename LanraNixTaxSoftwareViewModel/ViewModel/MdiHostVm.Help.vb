Namespace ViewModel

    Partial Public Class MdiHostVm

        ''' <summary>
        ''' The FilingDeadlines rows of this edition: their SoftwareVersion text holds the edition's
        ''' digit ('1' LaserLink only, '12' also TaxRight, '13' also ACA).
        ''' </summary>
        Public Function GetFilingDeadlines() As DataTable
            Return GetDetails("SELECT FormType AS [Form], RecipientCopy AS [Recipient Copy], PaperFiling AS [Paper Filing], " &
                              "ElectronicFiling AS [E-filing] FROM FilingDeadlines WHERE instr(SoftwareVersion, @v) > 0 ORDER BY Id;",
                              Params("@v", CInt(SoftwareVersion).ToString()))
        End Function

    End Class

End Namespace
