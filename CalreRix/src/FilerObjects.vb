Imports System

Public Module DiskShelfHelper
    ''' <summary>
    ''' Returns how many rack units one shelf of the given model takes: a model string such as
    ''' "X-DS4243" gives 4 because it contains "DS4243".
    ''' </summary>
    Public Function GetShelfRU(ByVal shelfModel As String) As Integer
        ' Substrings are checked in a fixed order and Contains is case-sensitive, so "ds14"
        ' matches no branch. A string that matches none of the families falls through and yields
        ' the Integer default of 0. A Nothing argument raises NullReferenceException from
        ' Contains.
        If shelfModel.Contains("DS14") Or shelfModel.Contains("DiskShelf14-HA") Then
            Return 3
        ElseIf shelfModel.Contains("DS4243") Then
            Return 4
        ElseIf shelfModel.Contains("DS2246") Then
            Return 2
        End If
    End Function

    ''' <summary>
    ''' Gives the upper bound for shelf IDs, while getMaxShelfInStack limits how many shelves a
    ''' stack holds. For DS4243 and DS2246 the ID range (up to 98) is much wider than the count
    ''' (10), so the IDs in a stack need not be consecutive. An unmatched string returns 0.
    ''' </summary>
    Public Function getMaxShelfID(ByVal stackType As String) As Integer
        If stackType.Contains("DS14") Then
            Return 6
        ElseIf stackType.Contains("DS4243") Then
            Return 98
        ElseIf stackType.Contains("DS2246") Then
            Return 98
        End If
    End Function

    ''' <summary>
    ''' Uses the same substring rules as getMaxShelfID. DS14 is the one family where the shelf count
    ''' and the ID limit are equal, both 6. An unmatched string returns 0.
    ''' </summary>
    Public Function getMaxShelfInStack(ByVal stackType As String) As Integer
        If stackType.Contains("DS14") Then
            Return 6
        ElseIf stackType.Contains("DS4243") Then
            Return 10
        ElseIf stackType.Contains("DS2246") Then
            Return 10
        End If
    End Function
End Module

''' <summary>
''' Names an aggregate by controller alone, by controller and aggregate name, or by numeric ID.
''' Fields that the chosen constructor does not set stay Nothing or 0.
''' </summary>
Public Class ShowAggrEventArgs
    Inherits EventArgs

    Public AggrName As String
    Public Controller As String
    Public ID As Long
    Sub New(ByVal Controller As String)
        Me.Controller = Controller
    End Sub
    Sub New(ByVal Controller As String, ByVal Aggr As String)
        Me.Controller = Controller
        AggrName = Aggr
    End Sub

    Sub New(ByVal AggrID As Long)
        ID = AggrID
    End Sub
End Class

''' <summary>
''' Names a flexible volume by controller, aggregate and volume, or by ID alone. The ID form leaves
''' all the names Nothing.
''' </summary>
Public Class ShowFlexvolEventArgs
    Inherits EventArgs

    Public VolName As String
    Public AggrName As String
    Public Controller As String
    Public FlexvolID As Long

    Sub New(ByVal FlexvolID As Long)
        Me.FlexvolID = FlexvolID
    End Sub
    Sub New(ByVal Controller As String, ByVal Aggr As String, ByVal Volume As String)
        Me.Controller = Controller
        AggrName = Aggr
        VolName = Volume
    End Sub
    Sub New(ByVal Controller As String, ByVal Aggr As String)
        Me.Controller = Controller
        AggrName = Aggr
        ' Only this form sets FlexvolID to -1. The three-argument form leaves it at 0.
        FlexvolID = -1
    End Sub
End Class

''' <summary>
''' ByName tells a handler which key to read. True means Controller holds the name and ID is 0.
''' False means ID holds the key and Controller is Nothing. IsController starts False in both forms
''' and changes only through the public field.
''' </summary>
Public Class ShowControllerEventArgs
    Inherits EventArgs

    Public ClusterName As String
    Public Controller As String
    Public ID As Long
    Public IsController As Boolean
    Public ByName As Boolean
    Sub New(ByVal Controller As String)
        Me.Controller = Controller
        ID = 0
        IsController = False
        ByName = True
    End Sub
    Sub New(ByVal ControllerID As Long)
        ID = ControllerID
        Controller = Nothing
        IsController = False
        ByName = False
    End Sub
End Class

Public Class ShowHostEventArgs
    Inherits EventArgs

    Public Hostname As String
    Public ID As Long
    Sub New(ByVal HostID As Long)
        ID = HostID
        Hostname = Nothing
    End Sub
End Class

''' <summary>
''' Carries both the owning host's ID and the HBA's own ID, so a handler can find the host first and
''' then the HBA on it.
''' </summary>
Public Class ShowHBAEventArgs
    Inherits EventArgs

    Public HostID As Long
    Public ID As Long
    Sub New(ByVal HostID As Long, ByVal HBAID As Long)
        Me.HostID = HostID
        ID = HBAID
    End Sub
End Class

''' <summary>
''' LUNID is -1 whenever the LUN is named by controller and volume rather than by ID. No constructor
''' sets AggrName.
''' </summary>
Public Class ShowLUNEventArgs
    Inherits EventArgs

    Public VolName As String
    Public AggrName As String
    Public Qtree As String
    Public Controller As String
    Public LUNID As Long

    Sub New(ByVal LUNID As Long)
        Me.LUNID = LUNID
    End Sub
    Sub New(ByVal Controller As String, ByVal Volume As String, ByVal Qtree As String)
        Me.Controller = Controller
        VolName = Volume
        Me.Qtree = Qtree
        LUNID = -1
    End Sub
    Sub New(ByVal Controller As String, ByVal Volume As String)
        Me.Controller = Controller
        VolName = Volume
        Me.Qtree = Nothing
        LUNID = -1
    End Sub
End Class

''' <summary>
''' ByName records which key is valid, as in ShowControllerEventArgs. Naming by controller and
''' volume sets ID to -1, and the ID form leaves Volume and Controller Nothing.
''' </summary>
Public Class ShowQtreeEventArgs
    Inherits EventArgs

    Public Volume As String
    Public Controller As String
    Public ID As Long
    Public ByName As Boolean

    Sub New(ByVal Controller As String, ByVal Volume As String)
        Me.Controller = Controller
        ID = -1
        Me.Volume = Volume
        ByName = True
    End Sub
    Sub New(ByVal QtreeID As Long)
        ID = QtreeID
        Controller = Nothing
        ByName = False
    End Sub
End Class

Public Class ShowInterfaceEventArgs
    Inherits EventArgs

    Public InterfaceID As String
    Public InterfaceType As NodeType

    Sub New(ByVal ID As Long, ByVal myType As NodeType)
        ' InterfaceID is declared as String, so the Long ID is converted to its string form on
        ' assignment: 42 becomes "42".
        InterfaceID = ID
        InterfaceType = myType
    End Sub
End Class

Public Class ShowMultiStoreEventArgs
    Inherits EventArgs

    Public vFilerID As Long
    Public ControllerID As Long

    ''' <summary>
    ''' The parameters come in the order controller ID, then vFiler ID, which is the reverse of the
    ''' field declarations.
    ''' </summary>
    Sub New(ByVal ControllerID As Long, ByVal vFilerID As Long)
        Me.vFilerID = vFilerID
        Me.ControllerID = ControllerID
    End Sub
End Class

Public Class ShowDisksEventArgs
    Inherits EventArgs

    Public ClusterID As Long

    Sub New(ByVal ClusterID As Long)
        Me.ClusterID = ClusterID
    End Sub
End Class

Public Class ShowiGroupEventArgs
    Inherits EventArgs

    Public iGroupID As Long

    Sub New(ByVal iGroupID As Long)
        Me.iGroupID = iGroupID
    End Sub
End Class

Public Class ProjectSelectedEventArgs
    Inherits EventArgs

    Public filename As String

    Sub New(ByVal File As String)
        Me.filename = File
    End Sub
End Class

Public Class FCSwitchEventArgs
    Inherits EventArgs
    Public ID As Long
    Sub New(ByVal ID As Long)
        Me.ID = ID
    End Sub
End Class

''' <summary>
''' Requests a tab by TabName. mode records whether the tab is filled from one node (Populate) or
''' receives a new item keyed by up to three IDs (AddItem).
''' </summary>
Public Class OpenTabEventArgs
    Inherits EventArgs

    Public TabName As TabName
    Public ID As Long
    Public NodeType As NodeType
    Public ID1 As Long
    Public ID2 As Long
    Public ID3 As Long
    Public mode As OpenMode

    ''' <summary>
    ''' Leaves NodeType, every ID and mode at their defaults, so only TabName carries meaning.
    ''' </summary>
    Public Sub New(ByVal TabName As TabName)
        Me.TabName = TabName
    End Sub

    Public Sub New(ByVal TabName As TabName, ByVal PopulateType As NodeType, ByVal PopulateID As Long)
        Me.TabName = TabName
        NodeType = PopulateType
        ID = PopulateID
        mode = OpenMode.Populate
    End Sub

    Public Sub New(ByVal TabName As TabName, ByVal PopulateType As NodeType, ByVal ID1 As Long, ByVal ID2 As Long, ByVal ID3 As Long)
        Me.TabName = TabName
        NodeType = PopulateType
        ' ID is copied from ID1 so that handlers reading ID get a key in both Populate and AddItem
        ' modes.
        ID = ID1
        Me.ID1 = ID1
        Me.ID2 = ID2
        Me.ID3 = ID3
        mode = OpenMode.AddItem
    End Sub
End Class

''' <summary>
''' lookin is passed through as an Integer without checks. Both match options default to False when
''' omitted.
''' </summary>
Public Class FindReplaceEventArgs
    Inherits EventArgs

    Public txtFind As String
    Public txtReplace As String
    Public lookin As Integer
    Public matchCaseOption As Boolean
    Public matchWholeOption As Boolean

    ''' <summary>
    ''' Find-only form: txtReplace stays Nothing, which is what sets it apart from the replace form.
    ''' </summary>
    Public Sub New(ByVal txtFind As String, ByVal lookin As Integer, Optional ByVal matchCase As Boolean = False, Optional ByVal matchWhole As Boolean = False)
        Me.txtFind = txtFind
        Me.lookin = lookin
        Me.matchCaseOption = matchCase
        Me.matchWholeOption = matchWhole
    End Sub

    ''' <summary>
    ''' The replace text comes third, before the optional flags, so a call with a String in third
    ''' place selects this overload.
    ''' </summary>
    Public Sub New(ByVal txtFind As String, ByVal lookin As Integer, ByVal replace As String, Optional ByVal matchCase As Boolean = False, Optional ByVal matchWhole As Boolean = False)
        Me.txtFind = txtFind
        Me.lookin = lookin
        Me.matchCaseOption = matchCase
        Me.matchWholeOption = matchWhole
        Me.txtReplace = replace
    End Sub
End Class

Public Class ShowSummaryPanelEventArgs
    Inherits EventArgs

    Public id As Integer
    Public summaryPanel As Integer

    ''' <summary>Panel codes of the container summary, as the storage objects name them.</summary>
    Public Enum SummaryPanelType
        Aggregate = 0
        Volume = 3
        LUN = 4
    End Enum

    Public Sub New(ByVal id As Integer, ByVal panel As Integer)
        Me.id = id
        Me.summaryPanel = panel
    End Sub
End Class

''' <summary>The container summary's panel codes under the names the storage tree uses.</summary>
Public Enum SummaryViews
    AggregatesView = 0
    ClusterDetailsView = 1
    ControllerDetailsView = 2
    FlexVolView = 3
    LunView = 4
End Enum

Public Class ShowCustomerEventArgs
    Inherits EventArgs

    Public ID As Long
    Public Sub New(ByVal CustomerID As Long)
        ID = CustomerID
    End Sub
End Class
