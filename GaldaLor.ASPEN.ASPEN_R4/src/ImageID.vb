''' <summary>
''' Images of the storage, network and MultiStore trees: indexes into UserControl_FilersTree's
''' ImageList1, as the trees' row handlers use them.
''' </summary>
Public Enum ImageID
    FilerType = 1
    Aggregate = 6
    Volume = 7
    LUN = 8
    NIC = 9
    VLANITF = 9
    networkIPSpaceFolder = 12
    QTree = 33
    FAS2020 = 34
    snapmirrored_QTree = 35
End Enum
