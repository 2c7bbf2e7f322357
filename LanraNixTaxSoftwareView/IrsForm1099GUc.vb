' Designer half of a user control that declares its panels and check box, holds view-model
' references and integer counters for the rest of the partial class, and releases the designer's
' component container when disposed.
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.Message.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not on the finalizer path, and
            ' the container stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the control's own handle is released even when
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents plDivider As Panel
    Friend WithEvents chkIsSecondTaxIdNotice As CheckBox
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel

    Private _currMdiHostVm As MdiHostVm


    Private _currentRecipientVm As RecipientVm

    Private _readyFillNum As Integer

    Private _fillNum As Integer

    Private _payerId As Integer

End Class
