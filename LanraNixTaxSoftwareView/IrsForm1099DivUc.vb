' Holds the field declarations for a Windows Forms user control: the labels and panels that make
' up its layout, plus private references to a host view model, a recipient view model and three
' integer values. Option Strict On makes the compiler reject implicit narrowing conversions and
' late binding in this file, so moving values between these fields and view model properties needs
' explicit conversions.
Option Strict On

Imports System.Threading.Thread
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handlers can bind through Handles clauses; assigning a new control to
    ''' one of these fields detaches those handlers from the old instance and attaches them to the
    ''' new one. Friend access exposes them to the whole assembly.
    ''' </summary>
    Friend WithEvents Label49 As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Label53 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label28 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label55 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Label42 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Label73 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Label66 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Label67 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Label60 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Label63 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel23 As Panel
    ''' <summary>
    ''' Both view model references hold Nothing until assigned, so code reading them must allow for
    ''' that.
    ''' </summary>
    Private _currMdiHostVm As LanraNix.TaxSoftware.ViewModel.MdiHostVm
    Private _currentRecipientVm As LanraNix.TaxSoftware.ViewModel.RecipientVm
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel32 As Panel

    ''' <summary>
    ''' These Integers start at zero, so a zero value cannot be told apart from one never set.
    ''' </summary>
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer

End Class
