Namespace Enums

    ''' <summary>
    ''' The Form 8949 checkbox codes of Form 1099-B. The value is what is stored; the description
    ''' begins with the code, since the screen finds a stored code by the description's start.
    ''' </summary>
    Public Enum _99BCodesEnum
        <Description("(no code)")> None = 0
        <Description("A - Short-term, basis reported to the IRS")> A
        <Description("B - Short-term, basis not reported to the IRS")> B
        <Description("D - Long-term, basis reported to the IRS")> D
        <Description("E - Long-term, basis not reported to the IRS")> E
        <Description("X - Basis not reported, short- or long-term unknown")> X
    End Enum

End Namespace
