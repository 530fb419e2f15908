Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' The image list of My Portfolio trees. The pictures themselves are blank placeholders; the
''' indexes are what nodes store.
''' </summary>
Public Class SynergyImages

    Public Enum MyPortfolioImage
        BlankPage = 0
        Folder = 1
        Solution = 2
        Note = 3
        [Case] = 4
        Appointment = 5
        Hardware = 6
        Software = 7
        Services = 8
        xpMyPlugins = 9
        MyPortfolioCog = 10
        AsupIcon = 11
        MyPortfolio = 12
    End Enum

    Private Shared objLock As New Object
    Private Shared images As ImageList = Nothing

    ''' <summary>
    ''' Builds the image list once; later calls do nothing.
    ''' </summary>
    Public Shared Sub init()
        SyncLock objLock
            If images Is Nothing Then
                Dim list As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
                For Each value As MyPortfolioImage In [Enum].GetValues(GetType(MyPortfolioImage))
                    list.Images.Add(value.ToString(), New Bitmap(16, 16))
                Next
                images = list
            End If
        End SyncLock
    End Sub

    Public Shared ReadOnly Property myPortfolioImages As ImageList
        Get
            init()
            Return images
        End Get
    End Property

    Public Shared Sub setTreeViewImages(ByVal tv As TreeViewAdv)
        tv.LeftImageList = myPortfolioImages
    End Sub

End Class
