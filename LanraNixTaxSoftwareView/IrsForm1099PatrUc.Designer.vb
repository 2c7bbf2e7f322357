Imports Microsoft.VisualBasic.CompilerServices

Partial Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label9 As Label
    Friend WithEvents Panel16 As Panel
    Public WithEvents txtRecipientAddressLine1 As TextBox
    Public WithEvents txtRecipientAddressLine2 As TextBox
    Public WithEvents Label56 As Label
    Friend WithEvents Panel10 As Panel
    Public WithEvents txtFederalNum As TextBox
    Public WithEvents Label33 As Label
    Public WithEvents Label26 As Label
    Public WithEvents txtRecipientAddressCityStateZip As TextBox
    Public WithEvents Label38 As Label
    Public WithEvents txtAmtPatronage As TextBox
    Public WithEvents Label23 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label19 As Label
    Public WithEvents txtFilerName As TextBox
    Public WithEvents txtFilerAddressLine1 As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    Friend WithEvents Panel3 As Panel
    Public WithEvents Label41 As Label
    Public WithEvents txtAccountNumber As TextBox
    Friend WithEvents Panel4 As Panel
    Public WithEvents txtAmtNonPatronage As TextBox
    Public WithEvents Label12 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Friend WithEvents chkIsVoid As CheckBox
    Public WithEvents Label30 As Label
    Friend WithEvents chkIsCorrected As CheckBox
    Public WithEvents lblInstruction As Label
    Public WithEvents lbNotice As Label
    Public WithEvents Label36 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label27 As Label
    Public WithEvents Label8 As Label
    Friend WithEvents Panel2 As Panel
    Public WithEvents Label6 As Label
    Public WithEvents Label4 As Label
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameLast As TextBox
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents Label43 As Label
    Public WithEvents txtTaxpayerNo As TextBox
    Friend WithEvents Panel9 As Panel
    Public WithEvents txtAmtPerUnit As TextBox
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Panel14 As Panel
    Public WithEvents Label7 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Public WithEvents Label20 As Label
    Friend WithEvents Panel13 As Panel
End Class
