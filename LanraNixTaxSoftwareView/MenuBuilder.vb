Imports LanraNix.TaxSoftware.Enums

''' <summary>Shows and hides the main window's menu items for the edition that runs.</summary>
Friend Class MenuBuilder

    Private ReadOnly _permission As ApplicationPermissionEnum
    Private ReadOnly _host As MdiHost

    Public Sub New(permission As ApplicationPermissionEnum)
        _permission = permission
        _host = If(Application.OpenForms.OfType(Of MdiHost)().FirstOrDefault(), My.Forms.MdiHost)
    End Sub

    ''' <summary>The W-2 and 1099 families, in the menu and the right-click menu.</summary>
    Public Sub LslMenuList(show As Boolean)
        With _host
            For Each item As ToolStripItem In {.mnuEmpForms, .mnuSepTax6, .mnuNonEmpForm, .mnuSepTax7, .mnuACA,
                                                .ToolStripMenuItemEmp, .ToolStripMenuItemNonEmp, .ToolStripMenuItemACA}
                item.Visible = show
            Next
        End With
    End Sub

    ''' <summary>The ACA forms at the top of the Tax Forms menu.</summary>
    Public Sub AcaMenuList(show As Boolean)
        With _host
            For Each item As ToolStripItem In {.acaMnu1095B, .acaMnu1094B, .ToolStripSeparatorACA, .acaMnu1095C, .acaMnu1094C}
                item.Visible = show
            Next
        End With
    End Sub

    ''' <summary>LaserLink holds every form family.</summary>
    Public Sub MenuLsl()
        _host.mnuACA.Visible = True
        _host.ToolStripMenuItemACA.Visible = True
    End Sub

    ''' <summary>TaxRight holds no ACA forms.</summary>
    Public Sub MenuTfp()
        _host.mnuACA.Visible = False
        _host.mnuSepTax7.Visible = False
        _host.ToolStripMenuItemACA.Visible = False
    End Sub

    ''' <summary>The ACA edition: the FTE calculator and only the ACA forms on the right-click menu.</summary>
    Public Sub MenuAca()
        _host.FTECalculator.Visible = True
        _host.FTECalculator.Enabled = True
        _host.ToolStripMenuItemACA.Visible = True
    End Sub

End Class
