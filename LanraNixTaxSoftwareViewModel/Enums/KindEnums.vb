Namespace Enums

    ''' <summary>W-3 box b, kind of payer. Both sets of names stand for the same boxes.</summary>
    Public Enum KindOfPayerEnum
        <Description("941")> _941 = 1
        <Description("Military")> Military = 2
        <Description("943")> _943 = 3
        <Description("944")> _944 = 4
        <Description("CT-1")> CT1 = 5
        <Description("Hshld. emp.")> Hshld = 6
        <Description("Medicare govt. emp.")> Medicare = 7
        Payer941 = 1
        PayerMilitary = 2
        Payer943 = 3
        Payer944 = 4
        PayerCT1 = 5
        PayerHshld = 6
        PayerMedicare = 7
    End Enum

    ''' <summary>W-3 box b, kind of employer. Both sets of names stand for the same boxes.</summary>
    Public Enum KindOfEmployerEnum
        <Description("None apply")> NoneAPPY = 1
        <Description("501c non-govt.")> _501c = 2
        <Description("State/local non-501c")> StateLocalNon501c = 3
        <Description("State/local 501c")> StateLocal501c = 4
        <Description("Federal govt.")> Federal = 5
        EmployerNone = 1
        Employer501c = 2
        EmployerStateLocalNon501c = 3
        EmployerStateLocal501c = 4
        EmployerFederal = 5
    End Enum

End Namespace
