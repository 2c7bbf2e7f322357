Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component list throws.
        ' Skipping it would leave the base control's handle and resources undisposed.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects such
            ' as components must not be touched then. components is Nothing when the designer
            ' added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel32 As Panel

    ''' <summary>
    ''' Both view model fields are Nothing until assigned, so code that reads them earlier must
    ''' check for Nothing first.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    'BEGIN: Form 1099-INT code.
    ''' <summary>
    ''' Int32 and Integer are the same type, so _readyFillNum and _fillNum hold the same range of
    ''' values. Both start at 0.
    ''' </summary>
    Private _readyFillNum As Int32
    Private _fillNum As Integer
    ''' <summary>
    ''' Starts at 0 until assigned, so 0 cannot be told apart from a value that was never set.
    ''' </summary>
    Private _payerId As System.Int32
    'END: Form 1099-INT code.
End Class
