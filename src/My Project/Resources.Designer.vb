Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's own resources, from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EditorLicensingMgr.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bmpAbout() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bmpAbout"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icoForm() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icoForm"), System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
