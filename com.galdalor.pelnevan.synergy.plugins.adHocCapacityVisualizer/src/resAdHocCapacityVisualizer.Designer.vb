Namespace My.Resources

    ''' <summary>
    ''' The plug-in's images (resAdHocCapacityVisualizer.resx).
    ''' </summary>
    Friend Module resAdHocCapacityVisualizer

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("com.galdalor.pelnevan.synergy.plugins.adHocCapacityVisualizer.resAdHocCapacityVisualizer", GetType(resAdHocCapacityVisualizer).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AdHoc16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AdHoc16x16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
