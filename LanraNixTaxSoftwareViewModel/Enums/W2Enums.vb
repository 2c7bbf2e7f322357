Namespace Enums

    ''' <summary>W-2 box 12 codes. The member name is the stored code; the description starts with it.</summary>
    Public Enum W2Box12CodesEnum
        ''' <summary>
        ''' None is 0, and each later member is one more. Some letters are left out (I, O, U and X),
        ''' so a value is not the letter's place in the alphabet: J is 9 and HH is 29. The number
        ''' and the code letter must not be used in place of each other.
        ''' </summary>
        <Description("(none)")> None
        <Description("A - Uncollected social security or RRTA tax on tips")> A
        <Description("B - Uncollected Medicare tax on tips")> B
        <Description("C - Taxable cost of group-term life insurance over $50,000")> C
        <Description("D - Elective deferrals under a section 401(k) plan")> D
        <Description("E - Elective deferrals under a section 403(b) plan")> E
        <Description("F - Elective deferrals under a section 408(k)(6) SEP")> F
        <Description("G - Deferrals under a section 457(b) plan")> G
        <Description("H - Elective deferrals to a section 501(c)(18)(D) plan")> H
        <Description("J - Nontaxable sick pay")> J
        <Description("K - 20% excise tax on excess golden parachute payments")> K
        <Description("L - Substantiated employee business expense reimbursements")> L
        <Description("M - Uncollected SS or RRTA tax on group-term life insurance")> M
        <Description("N - Uncollected Medicare tax on group-term life insurance")> N
        <Description("P - Excludable moving expense reimbursements (Armed Forces)")> P
        <Description("Q - Nontaxable combat pay")> Q
        <Description("R - Employer contributions to an Archer MSA")> R
        <Description("S - Employee salary reduction contributions under a SIMPLE")> S
        <Description("T - Adoption benefits")> T
        <Description("V - Income from exercise of nonstatutory stock options")> V
        <Description("W - Employer contributions to a health savings account")> W
        <Description("Y - Deferrals under a section 409A plan")> Y
        <Description("Z - Income under a section 409A plan")> Z
        ''' <summary>
        ''' The two-letter codes follow the single letters, and their descriptions start with two
        ''' letters before " - ". A match that looked only at the first character would read AA as
        ''' A, and BB as B.
        ''' </summary>
        <Description("AA - Designated Roth contributions under a 401(k) plan")> AA
        <Description("BB - Designated Roth contributions under a 403(b) plan")> BB
        <Description("DD - Cost of employer-sponsored health coverage")> DD
        <Description("EE - Designated Roth contributions under a governmental 457(b) plan")> EE
        <Description("FF - Permitted benefits under a QSEHRA")> FF
        <Description("GG - Income from qualified equity grants under section 83(i)")> GG
        <Description("HH - Aggregate deferrals under section 83(i) elections")> HH
    End Enum

    ''' <summary>W-2G box 3, type of wager. The screen stores the list index, so the order stays.</summary>
    Public Enum W2GBox3CodesEnum
        ''' <summary>
        ''' None is 0 and its description is empty, so the first list entry is blank and a stored
        ''' index of 0 means no wager type. Because the index is what is stored, inserting or
        ''' removing a member shifts the meaning of every stored index after it.
        ''' </summary>
        <Description("")> None
        <Description("Horse race track (or off-track betting of a horse track nature)")> HorseRace
        <Description("Dog race track (or off-track betting of a dog track nature)")> DogRace
        <Description("Jai-alai")> JaiAlai
        <Description("State-conducted lottery")> StateLottery
        <Description("Keno")> Keno
        <Description("Bingo")> Bingo
        <Description("Slot machines")> SlotMachines
        <Description("Poker tournament")> PokerTournament
        ''' <summary>
        ''' Other is the last member, at 9, and is the catch-all for any wager that does not fit the
        ''' types above.
        ''' </summary>
        <Description("Any other type of gambling winnings")> Other
    End Enum

End Namespace
