Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Class MdiHost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the main MDI host for the C1 Software.  
    ''' It keeps track of two things concurrently.
    ''' (1) It keeps track of all the open child windows.  Forms that were opened from the MDI Host are the child windows.
    ''' (2) It keeps track of the MdiHostVm.  This is the View-Model for the MDI Host.  
    ''' It holds references to all the child view models of the child windows open, and hence contains information about all
    ''' of the child windows open.  This ViewModel contains all the business rules for the child windows.  
    ''' </summary>
    ''' <remarks></remarks>
    Public CurrMdiHostVm As MdiHostVm = New MdiHostVm()

    ''' <summary>
    ''' One day in milliseconds: 24 * 60 * 60 * 1000 = 86,400,000, which fits in an Integer.
    ''' </summary>
    ReadOnly _interval = 24 * 60 * 60 * 1000

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, and only if the designer
        ' created the container.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path so the form's own resources are always released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
