Imports System.Data.OleDb
Imports System.Windows.Forms

#Region "CUA Secific items"
''' <summary>
''' Plain property holder with no validation or constructor logic; callers set each value after
''' creating it.
''' </summary>
Public Class systemSpec
    Public Property slotCount As Integer
    Public Property controllerModel As String
    ''' <summary>
    ''' The HBA strings, like controllerModel, stay Nothing until assigned.
    ''' </summary>
    Public Property dualPortHBA As String
    Public Property quadPortHBA As String
End Class
#End Region
