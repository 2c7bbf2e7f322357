Namespace ViewModel

    ''' <summary>Finds last year's data for the import of prior-year payers and recipients.</summary>
    Public Class RolloverDataVm
        Inherits BaseVm

        ''' <summary>The path of last year's database while this year's holds no payer, else "NoAction".</summary>
        Public Function CheckLastYearDataImport() As String
            Dim pathFile = MdiHostVm.DataPathFile(SoftwareTaxYear - 1)
            If Not File.Exists(pathFile) Then Return "NoAction"
            Dim lastYear = File.ReadAllText(pathFile).Trim()
            If Not File.Exists(lastYear) OrElse CInt(GetValue("SELECT COUNT(*) FROM Filer;")) > 0 Then Return "NoAction"
            Return lastYear
        End Function

    End Class

End Namespace
