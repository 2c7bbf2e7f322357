Namespace ViewModel

    Partial Public Class MdiHostVm

        Public Sub CreateExportPayerTable()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
