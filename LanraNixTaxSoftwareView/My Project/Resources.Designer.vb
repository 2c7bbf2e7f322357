'------------------------------------------------------------------------------
' The strongly typed My.Resources module for My Project\Resources.resx (written by hand:
' the resource code generator does not run in this build).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private _resourceManager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If _resourceManager Is Nothing Then
                    _resourceManager = New Global.System.Resources.ResourceManager("LanraNix.TaxSoftware.View.Resources", GetType(Resources).Assembly)
                End If
                Return _resourceManager
            End Get
        End Property

        Friend ReadOnly Property ACA_App As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("ACA_App"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property LSL_App As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("LSL_App"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property TR_App As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TR_App"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property ACA_Background As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ACA_Background"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LSL_Background As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LSL_Background"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TR_background As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TR_background"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QuickHelpButton As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("QuickHelpButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property irs_e_file_2 As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("irs_e_file_2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
