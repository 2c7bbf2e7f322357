Namespace Enums

    ''' <summary>
    ''' The edition of the program, as Setting.SoftwareId holds it: 1 LaserLink, 2 TaxRight, 3 ACA.
    ''' The other names are the older names of the same three editions.
    ''' </summary>
    Public Enum ApplicationPermissionEnum
        <Description("LaserLink")> LaserLink = 1
        LATEST_SL = 1
        Basic = 1
        LacerteCorrupt = 1
        <Description("TaxRight")> TaxRight = 2
        Premium = 2
        TaxRightCorrupt = 2
        <Description("ACA")> ACA = 3
        AcaSoftware = 3
        AffordableCare = 3
        Corp = 3
        AncoraCorrupt = 3
        ''' <summary>The permission set the menus are built for.</summary>
        Efile2023 = 2023
    End Enum

End Namespace
