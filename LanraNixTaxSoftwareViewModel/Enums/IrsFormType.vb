Namespace Enums

    ''' <summary>
    ''' The tax forms. Each description is the text of the form's menu item. 0 means no form.
    ''' The short names (MISC, W2, F1098 ...) are the older names of the same forms.
    ''' </summary>
    Public Enum IrsFormType
        <Description("W-2")> FormW2 = 1
        <Description("W-2C")> FormW2c = 2
        <Description("1098")> Form1098 = 3
        <Description("1098-E")> Form1098_E = 4
        <Description("1098-T")> Form1098_T = 5
        <Description("1099-A")> Form1099_A = 6
        <Description("1099-B")> Form1099_B = 7
        <Description("1099-C")> Form1099_C = 8
        <Description("1099-DIV")> Form1099_Div = 9
        <Description("1099-G")> Form1099_G = 10
        <Description("1099-INT")> Form1099_Int = 11
        <Description("1099-MISC")> Form1099_Misc = 12
        <Description("1099-NEC")> Form1099_Nec = 13
        <Description("1099-PATR")> Form1099_Patr = 14
        <Description("1099-R")> Form1099_R = 15
        <Description("1099-S")> Form1099_S = 16
        <Description("W-2G")> Form1099_GW2g = 17
        <Description("5498")> Form5498 = 18
        <Description("W-3")> Form1096_Gw2 = 19
        <Description("W-3C")> Form1096_Gw2c = 20
        <Description("1096")> Form1096_Misc = 21
        <Description("1094-B")> Form1096_94B = 22
        <Description("1094-C")> Form1096_94C = 23
        <Description("1095-B")> Form94B = 24
        <Description("1095-C")> Form94C = 25
        W2 = 1
        F1098 = 3
        F1098E = 4
        F1099AC = 6
        B = 7
        DIV = 9
        INT = 11
        MISC = 12
        R = 15
        S = 16
        W2G = 17
        F1096 = 21
    End Enum

End Namespace
