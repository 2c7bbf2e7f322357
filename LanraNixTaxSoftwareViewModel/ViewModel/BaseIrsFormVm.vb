Namespace ViewModel

    ''' <summary>The shared layer of the tax form view models.</summary>
    Public Class BaseIrsFormVm
        Inherits BaseVm

        Public Shared Property DtFiler As New DataTable
        Public Shared Property DtTax As New DataTable

    End Class

End Namespace
