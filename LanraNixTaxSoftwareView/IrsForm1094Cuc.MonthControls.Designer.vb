Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents JulySection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents JuneSection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents MaySection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents AprSection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents MarSection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents FebSection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents JanSection4980hCount As System.Windows.Forms.TextBox
    Friend WithEvents DecEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents DecEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents NovEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents NovEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents JulyEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents SepEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents SepEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents OctEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents OctEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents AugEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents AugEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents JulyEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents JuneEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents JuneEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents MayEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents MayEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents AprEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents AprEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents MarEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents MarEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents FebEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents FebEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents JanEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents AllEssentialOfferNo As System.Windows.Forms.CheckBox
    Friend WithEvents JanEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents AllEssentialOfferYes As System.Windows.Forms.CheckBox
    Friend WithEvents SepAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents OctAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents NovAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents JuneAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents AugAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents JulyAggregatedGroup As System.Windows.Forms.CheckBox
End Class
