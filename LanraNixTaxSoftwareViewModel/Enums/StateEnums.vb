Namespace Enums

    ''' <summary>The states whose state IDs have a rule of their own; the description is the state code.</summary>
    Public Enum DirectStateFilingList
        ''' <summary>
        ''' No member sets a value, so Oregon is 0 and each later state is one more, up to
        ''' SouthCarolina at 19. Arkansas, Delaware and South Carolina stand after Wisconsin rather
        ''' than in alphabetical order, and inserting a state earlier in the list would change the
        ''' number of every state after it.
        ''' </summary>
        <Description("OR")> Oregon
        <Description("DC")> DistrictOfColumbia
        <Description("GA")> Georgia
        <Description("IL")> Illinois
        <Description("KS")> Kansas
        <Description("LA")> Louisiana
        <Description("MA")> Massachusetts
        <Description("MI")> Michigan
        <Description("MN")> Minnesota
        <Description("MS")> Mississippi
        <Description("NC")> NorthCarolina
        <Description("ND")> NorthDakota
        <Description("RI")> RhodeIsland
        <Description("UT")> Utah
        <Description("VA")> Virginia
        <Description("VT")> Vermont
        <Description("WI")> Wisconsin
        <Description("AR")> Arkansas
        <Description("DE")> Delaware
        <Description("SC")> SouthCarolina
    End Enum

    ''' <summary>The same states; the description is the state's name.</summary>
    Public Enum UsaStateEnum
        ''' <summary>
        ''' These states come in the same order as DirectStateFilingList, so both enums give a state
        ''' the same number, and casting a value from one enum to the other names the same state.
        ''' Adding or moving a state in only one list breaks that match.
        ''' </summary>
        <Description("Oregon")> Oregon
        <Description("District of Columbia")> DistrictOfColumbia
        <Description("Georgia")> Georgia
        <Description("Illinois")> Illinois
        <Description("Kansas")> Kansas
        <Description("Louisiana")> Louisiana
        <Description("Massachusetts")> Massachusetts
        <Description("Michigan")> Michigan
        <Description("Minnesota")> Minnesota
        <Description("Mississippi")> Mississippi
        <Description("North Carolina")> NorthCarolina
        <Description("North Dakota")> NorthDakota
        <Description("Rhode Island")> RhodeIsland
        <Description("Utah")> Utah
        <Description("Virginia")> Virginia
        <Description("Vermont")> Vermont
        <Description("Wisconsin")> Wisconsin
        <Description("Arkansas")> Arkansas
        <Description("Delaware")> Delaware
        <Description("South Carolina")> SouthCarolina
    End Enum

End Namespace
