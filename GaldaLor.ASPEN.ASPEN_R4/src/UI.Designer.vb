Option Compare Binary
Option Explicit On 
Imports System.Data.OleDb
Imports System.Object
Imports System.Math
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Drawing.SystemIcons
Imports System.Windows.Forms.ToolBar

Imports WeifenLuo.WinFormsUI.Docking

#Region "    Event Classes"

Public Class ShowAggrEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Controller As String)
        Me.Controller = Controller
    End Sub

    Public Sub New(ByVal Controller As String, ByVal Aggr As String)
        Me.Controller = Controller
        Me.AggrName = Aggr
    End Sub

    Public Sub New(ByVal AggrID As Long)
        Me.ID = AggrID
    End Sub

    Public AggrName As String
    Public Controller As String
    Public ID As Long

End Class

Public Class ShowFlexvolEventArgs
    Inherits EventArgs

    Public Sub New(ByVal FlexvolID As Long)
        Me.FlexvolID = FlexvolID
    End Sub

    Public Sub New(ByVal Controller As String, ByVal Aggr As String, ByVal Volume As String)
        Me.Controller = Controller
        Me.AggrName = Aggr
        Me.VolName = Volume
    End Sub

    Public Sub New(ByVal Controller As String, ByVal Aggr As String)
        Me.Controller = Controller
        Me.AggrName = Aggr
        Me.FlexvolID = -1
    End Sub

    Public VolName As String
    Public AggrName As String
    Public Controller As String
    Public FlexvolID As Long

End Class

Public Class ShowControllerEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Controller As String)
        Me.Controller = Controller
        Me.ID = 0
        Me.IsController = False
        Me.ByName = True
    End Sub
    Public Sub New(ByVal ControllerID As Long)
        Me.ID = ControllerID
        Me.Controller = Nothing
        Me.IsController = False
        Me.ByName = False
    End Sub

    Public ClusterName As String
    Public Controller As String
    Public ID As Long
    Public IsController As Boolean
    Public ByName As Boolean

End Class

Public Class ShowHostEventArgs
    Inherits EventArgs

    Public Sub New(ByVal HostID As Long)
        Me.ID = HostID
        Me.Hostname = Nothing
    End Sub

    Public Hostname As String
    Public ID As Long
End Class

Public Class ShowHBAEventArgs
    Inherits EventArgs
    Public Sub New(ByVal HostID As Long, ByVal HBAID As Long)
        Me.HostID = HostID
        Me.ID = HBAID
    End Sub

    Public HostID As Long
    Public ID As Long
End Class

Public Class ShowLUNEventArgs
    Inherits EventArgs

    Public Sub New(ByVal LUNID As Long)
        Me.LUNID = LUNID
    End Sub

    Public Sub New(ByVal Controller As String, ByVal Volume As String, ByVal Qtree As String)
        Me.Controller = Controller
        Me.VolName = Volume
        Me.Qtree = Qtree
        Me.LUNID = -1
    End Sub

    Public Sub New(ByVal Controller As String, ByVal Volume As String)
        Me.Controller = Controller
        Me.VolName = Volume
        Me.Qtree = Nothing
        Me.LUNID = -1
    End Sub

    Public VolName As String
    Public AggrName As String
    Public Qtree As String
    Public Controller As String
    Public LUNID As Long
End Class

Public Class ShowQtreeEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Controller As String, ByVal Volume As String)
        Me.Controller = Controller
        Me.ID = -1
        Me.Volume = Volume
        Me.ByName = True
    End Sub

    Public Sub New(ByVal QtreeID As Long)
        Me.ID = QtreeID
        Me.Controller = Nothing
        Me.ByName = False
    End Sub

    Public Volume As String
    Public Controller As String
    Public ID As Long
    Public ByName As Boolean
End Class

Public Class ShowInterfaceEventArgs
    Inherits EventArgs

    Public Sub New(ByVal ID As Long, ByVal myType As ASPEN_Utils.ASPEN_Globals.NodeType)
        Me.InterfaceID = CStr(ID)
        Me.InterfaceType = myType
    End Sub

    Public InterfaceID As String
    Public InterfaceType As ASPEN_Utils.ASPEN_Globals.NodeType
End Class

Public Class ShowMultiStoreEventArgs
    Inherits EventArgs
    Public Sub New(ByVal ControllerID As Long, ByVal vFilerID As Long)
        Me.vFilerID = vFilerID
        Me.ControllerID = ControllerID
    End Sub
    Public vFilerID As Long
    Public ControllerID As Long

End Class

Public Class ShowDisksEventArgs
    Inherits EventArgs
    Public Sub New(ByVal ClusterID As Long)
        Me.ClusterID = ClusterID
    End Sub
    Public ClusterID As Long
End Class

Public Class ShowiGroupEventArgs
    Inherits EventArgs
    Public Sub New(ByVal iGroupID As Long)
        Me.iGroupID = iGroupID
    End Sub
    Public iGroupID As Long
End Class

Public Class ProjectSelectedEventArgs
    Inherits EventArgs
    Public Sub New(ByVal File As String)
        filename = File
    End Sub
    Public filename As String
End Class

Public Class FCSwitchEventArgs
    Inherits EventArgs
    Public Sub New(ByVal ID As Long)
        Me.ID = ID
    End Sub
    Public ID As Long
End Class

Public Class OpenTabEventArgs
    Inherits EventArgs
    Public Sub New(ByVal TabName As ASPEN_Utils.ASPEN_Globals.TabName)
        Me.TabName = TabName
    End Sub
    Public Sub New(ByVal TabName As ASPEN_Utils.ASPEN_Globals.TabName, ByVal PopulateType As ASPEN_Utils.ASPEN_Globals.NodeType, ByVal PopulateID As Long)
        Me.TabName = TabName
        Me.NodeType = PopulateType
        Me.ID = PopulateID
        mode = ASPEN_Utils.ASPEN_Globals.OpenMode.[New]
    End Sub
    Public Sub New(ByVal TabName As ASPEN_Utils.ASPEN_Globals.TabName, ByVal PopulateType As ASPEN_Utils.ASPEN_Globals.NodeType, ByVal ID1 As Long, ByVal ID2 As Long, ByVal ID3 As Long)
        Me.TabName = TabName
        Me.NodeType = PopulateType
        Me.ID = ID1
        Me.ID1 = ID1
        Me.ID2 = ID2
        Me.ID3 = ID3
        mode = ASPEN_Utils.ASPEN_Globals.OpenMode.Open
    End Sub
    Public TabName As ASPEN_Utils.ASPEN_Globals.TabName
    Public ID As Long
    Public NodeType As ASPEN_Utils.ASPEN_Globals.NodeType
    Public ID1 As Long
    Public ID2 As Long
    Public ID3 As Long
    Public mode As ASPEN_Utils.ASPEN_Globals.OpenMode
End Class

Public Class FindReplaceEventArgs
    Inherits EventArgs
    Public Sub New(ByVal txtFind As String, ByVal lookin As Integer, Optional ByVal matchCase As Boolean = False, Optional ByVal matchWhole As Boolean = False)
        Me.txtFind = txtFind
        Me.lookin = lookin
        Me.matchCaseOption = matchCase
        Me.matchWholeOption = matchWhole
    End Sub
    Public Sub New(ByVal txtFind As String, ByVal lookin As Integer, ByVal replace As String, Optional ByVal matchCase As Boolean = False, Optional ByVal matchWhole As Boolean = False)
        Me.txtFind = txtFind
        Me.lookin = lookin
        Me.matchCaseOption = matchCase
        Me.matchWholeOption = matchWhole
        Me.txtReplace = replace
    End Sub
    Public txtFind As String
    Public txtReplace As String

    Public lookin As Integer
    Public matchCaseOption As Boolean
    Public matchWholeOption As Boolean

End Class

#End Region
