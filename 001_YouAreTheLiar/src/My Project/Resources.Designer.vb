Namespace My.Resources

    ''' <summary>
    ''' Hand-kept access to the images in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("YouAreTheLiar.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>Stands in for a missing scenario or stage picture (480x300).</summary>
        Friend ReadOnly Property NoImage1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoImage1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>Stands in for a missing witness picture (80x80).</summary>
        Friend ReadOnly Property NoImage2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoImage2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
