Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.plugins.common.constants
Imports com.galdalor.pelnevan.synergy.core.common.constants
Imports com.galdalor.pelnevan.synergy.xmlHandler


Imports com.galdalor.pelnevan.synergy.pluginAPI.SynergyPlugin
Imports System
Imports System.Xml.XPath
Imports System.Text.RegularExpressions
Imports DundasWinChart
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.database
Imports com.galdalor.pelnevan.synergy.database.SynergyDataItem

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

  ''' <summary>
  ''' Returns the row wrapped by the selected item of cbOperatingSystem, or Nothing when the combo
  ''' has no items.
  ''' </summary>
  Private Function getSelectedOperatingSystem() As BoundPlatformOSRow

    Dim row As BoundPlatformOSRow = Nothing

    If cbOperatingSystem.Items.Count > 0 Then
      Dim selected As SynergyDataManagerItem
      'The user has selected something
      selected = cbOperatingSystem.SelectedItem
      Dim tableRow As BoundPlatformOSRow = selected.GetNode()
      Try
        row = tableRow
      Catch ex As Exception
        'Nothing to worry about. just return nothing.
      End Try
    End If

    Return row
  End Function
  ''' <summary>
  ''' Does the same for cbDriveType. IsONTAP8And2TBDrive calls it both as a presence check and to
  ''' reach DriveRow.
  ''' </summary>
  Private Function getSelectedDrive() As BoundPlatformOSDriveRow

    Dim row As BoundPlatformOSDriveRow = Nothing

    If cbDriveType.Items.Count > 0 Then
      'The user has selected something
      Dim selected As SynergyDataManagerItem = cbDriveType.SelectedItem
      Dim tableRow As BoundPlatformOSDriveRow = selected.GetNode()
      Try
        row = tableRow
      Catch ex As Exception
        'Nothing to worry about. just return nothing.
      End Try
    End If

    Return row
  End Function
  ''' <summary>
  ''' Reads the same cbOperatingSystem selection as getSelectedOperatingSystem, but types the node
  ''' as OperatingSystemReleaseRow.
  ''' </summary>
  Private Function getSelectedOperatingSystemRelease() As OperatingSystemReleaseRow

    Dim row As OperatingSystemReleaseRow = Nothing

    If cbOperatingSystem.Items.Count > 0 Then
      'The user has selected something
      Dim selected As SynergyDataManagerItem = cbOperatingSystem.SelectedItem
      Dim tableRow As OperatingSystemReleaseRow = selected.GetNode()
      Try
        row = tableRow
      Catch ex As Exception
        'Nothing to worry about. just return nothing.
      End Try
    End If

    Return row
  End Function

  ''' <summary>
  ''' Runs the shelf quantity handler, passing Nothing for the event args, so a drive type change
  ''' takes the same path as a shelf count change.
  ''' </summary>
  Private Sub cbInternalDriveType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInternalDriveType.SelectedIndexChanged
    cbQtyShelves_SelectedIndexChanged(sender, Nothing)
  End Sub
  Private Sub btnNoCompatibleInternalDisksMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCompatibleInternalDisksMoreInfo.Click
    MsgBox(strDisabledInternalDrivesMoreInfoMessage, MsgBoxStyle.OkOnly, "No compatible disks - More Info")
  End Sub
  Private Function IsONTAP8And2TBDrive() As Boolean

    Dim strTemp As String = cbOperatingSystem.Text

    If Not strTemp Is Nothing AndAlso strTemp.StartsWith("ONTAP") Then

      If Not getSelectedDrive() Is Nothing Then

        'ONTAP 8.0.1.
        Dim strONTAPVersion As String
        Dim adoniaOS As System.Version = New System.Version(0, 0, 0, 0)
        Dim index As Integer = strTemp.LastIndexOf(" ")
        If index > 0 Then
          strONTAPVersion = strTemp.Substring(index)
          Dim rxVersion As Regex = New Regex("[\d\.]+")
          Dim strVersion As String = rxVersion.Match(strONTAPVersion).ToString()

          adoniaOS = New System.Version(strVersion)
        End If

        If adoniaOS.CompareTo(New Version(8, 0)) >= 0 And adoniaOS.CompareTo(New Version(10, 0, 0, 0)) < 0 And getSelectedDrive().DriveRow.MarketingCapacity_GB = 2000 Then
          Return True
        Else
          Return False
        End If
      End If
    End If
    Return False
  End Function
  ''' <summary>
  ''' Holds plain numeric fields. Only ReserveMBPerDisk has a non-zero default, 20.5.
  ''' </summary>
  Public Class RecalculateClass
    Public bMirroring As Boolean
    Public RightSizedDriveCapacity As Double = 0
    Public ReserveMBPerDisk As Double = 20.5
    Public MarketingDriveCapacity As Double = 0

    Public RaidGroups As Integer
    Public ParityDrives As Integer
    Public OSFSReserveShown As Double
    Public SnapshotReservePct As Double


    Public TempMarketing As Double
    Public TempRightSized As Double
    Public TempUsable As Double
    Public TempOSReserve As Double
    Public TempFSReserve As Double
    Public TempOSFSReserve As Double
    Public TempSnapshotReserve As Double
    Public TempNetUsable As Double

    Public TotalDrives As Double
    Public TotalDataDrives As Double
    Public TotalParityDrives As Double
    Public TotalHotSpares As Double

    Friend Thousand As Integer

    Public InternalDataDrives As Integer
    Public InternalRightSizedCapacity As Double


    Public ExternalDataDrives As Integer


  End Class

  ''' <summary>
  ''' Adds no members and differs from RecalculateClass only by its type.
  ''' </summary>
  Public Class RecalculateExternal
    Inherits RecalculateClass

  End Class
  Public Class RecalculateInternalExternal
    Inherits RecalculateClass


  End Class
  ''' <summary>
  ''' Pairs an arbitrary node with the text shown in a combo box. The node comes back untyped
  ''' through GetNode.
  ''' </summary>
  Public Class SynergyDataManagerItem : Implements IComparable
    Private strDisplayText As String = Nothing
    Private node As Object = Nothing

    ''' <summary>
    ''' Display text falls back from strText to node.ToString, and then to the literal "Nothing"
    ''' when both are missing.
    ''' </summary>
    Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
      Me.node = node
      If Not strText Is Nothing Then
        strDisplayText = strText
      ElseIf Not node Is Nothing Then
        strDisplayText = node.ToString
      Else
        strDisplayText = "Nothing"
      End If
    End Sub

    Public Function GetNode() As Object
      Return node
    End Function

    Public Overloads Overrides Function ToString() As String
      Return If(strDisplayText Is Nothing, MyBase.ToString, strDisplayText)
    End Function

    ''' <summary>
    ''' Splits each text at its last space. The prefixes compare ascending and the suffixes
    ''' descending. "ONTAP 8.0.1" against "ONTAP 7.3" has equal prefixes, and String.Compare(" 7.3",
    ''' " 8.0.1") is negative, so 8.0.1 sorts first. The suffix test is on strings, not version
    ''' numbers.
    ''' </summary>
    Public Overloads Function CompareTo(ByVal other As Object) As Integer Implements System.IComparable.CompareTo
      Dim myString As String = ToString()
      Dim otherString As String = other.ToString

      Dim myIndex As Integer = myString.LastIndexOf(" ")
      Dim otherIndex As Integer = otherString.LastIndexOf(" ")
      ' Compares the whole strings when either text has no space, or has its only space at index
      ' 0.
      If myIndex > 0 And otherIndex > 0 Then
        Dim pre As String = myString.Substring(0, myIndex)
        Dim otherPrefix As String = otherString.Substring(0, otherIndex)
        Dim compare = String.Compare(pre, otherPrefix)
        If compare <> 0 Then
          Return compare
        Else
          Dim post As String = myString.Substring(myIndex, myString.Length - myIndex)
          Dim otherPost As String = otherString.Substring(otherIndex, otherString.Length - otherIndex)
          Return String.Compare(otherPost, post)
        End If
      Else

        Return String.Compare(myString, otherString)

      End If

    End Function
  End Class
  ''' <summary>
  ''' Uses the same rule as SynergyDataManagerItem but splits at the first space. "FAS 2040 HA"
  ''' therefore has the prefix "FAS" and the suffix " 2040 HA".
  ''' </summary>
  Public Class SortedSynergyDataItem : Inherits SynergyDataItem : Implements IComparable
     Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
       MyBase.New(node, strText)

     End Sub
       Public Overloads Function CompareTo(ByVal other As Object) As Integer Implements System.IComparable.CompareTo
      Dim myString As String = ToString()
      Dim otherString As String = other.ToString

      Dim myIndex As Integer = myString.IndexOf(" ")
      Dim otherIndex As Integer = otherString.IndexOf(" ")

      If myIndex > 0 And otherIndex > 0 Then
        Dim pre As String = myString.Substring(0, myIndex)
        Dim otherPrefix As String = otherString.Substring(0, otherIndex)
        Dim compare = String.Compare(pre, otherPrefix)
        If compare <> 0 Then
          Return compare

        Else

          Dim post As String = myString.Substring(myIndex, myString.Length - myIndex)
          Dim otherPost As String = otherString.Substring(otherIndex, otherString.Length - otherIndex)

          Return String.Compare(otherPost, post)
        End If
      Else

        Return String.Compare(myString, otherString)

      End If

    End Function

  End Class

  ''' <summary>
  ''' Applies the last-space rule to whatever ToString returns. This class declares no ToString of
  ''' its own.
  ''' </summary>
  Public Class SortedSynergyDataManagerItem : Implements IComparable

    Public Overloads Function CompareTo(ByVal other As Object) As Integer Implements System.IComparable.CompareTo
      Dim myString As String = ToString()
      Dim otherString As String = other.ToString

      Dim myIndex As Integer = myString.LastIndexOf(" ")
      Dim otherIndex As Integer = otherString.LastIndexOf(" ")

      If myIndex > 0 And otherIndex > 0 Then
        Dim pre As String = myString.Substring(0, myIndex)
        Dim otherPrefix As String = otherString.Substring(0, otherIndex)
        Dim compare = String.Compare(pre, otherPrefix)
        If compare <> 0 Then
          Return compare
        Else

          Dim post As String = myString.Substring(myIndex, myString.Length - myIndex)
          Dim otherPost As String = otherString.Substring(otherIndex, otherString.Length - otherIndex)

          Return String.Compare(otherPost, post)
        End If
      Else

        Return String.Compare(myString, otherString)

      End If

    End Function
  End Class

  ''' <summary>
  ''' Unlike SynergyDataManagerItem, a Nothing node leaves the display text Nothing, so ToString
  ''' falls back to the base Object text.
  ''' </summary>
  Public Class SynergyDataManagerPlatform : Implements IComparable

    Private strDisplayText As String = Nothing
    Private node As Object = Nothing
    Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
      If Not node Is Nothing Then
        Me.node = node
        If Not strText Is Nothing Then
          strDisplayText = strText
        Else
          strDisplayText = node.ToString
        End If
      End If
    End Sub

    Public Function GetNode() As Object
      Return node
    End Function

    Public Overloads Overrides Function ToString() As String
      Return If(strDisplayText Is Nothing, MyBase.ToString, strDisplayText)
    End Function

    ''' <summary>
    ''' Splits at the last run of digits, so for "Apple AD p10" against "Apple AD p20" both prefixes are
    ''' "Apple AD p". Equal prefixes then compare by number.
    ''' </summary>
    Public Overloads Function CompareTo(ByVal other As Object) As Integer Implements System.IComparable.CompareTo
      Dim myString As String = ToString()
      Dim otherString As String = other.ToString
      Dim intRV As Integer

      'GaldaLor AD p10, GaldaLor AD p20, Apple AD p10, Apple AD p20, Microsoft Win7 p10, Microsoft Win7 p20, so on.

      Dim delim() As Char = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
      Dim myIndex As Integer = Regex.Match(myString, "\d+(?=\D*$)").Index
      Dim otherIndex As Integer = Regex.Match(otherString, "\d+(?=\D*$)").Index

      ' A text whose last run of digits begins it, or that has no digit, goes to the whole-string comparison.
      If myIndex > 0 And otherIndex > 0 Then
        Dim pre As String = myString.Substring(0, myIndex)
        Dim otherPrefix As String = otherString.Substring(0, otherIndex)

        Dim compare = String.Compare(pre, otherPrefix)
        If compare <> 0 Then
          Return compare
        Else


          'start parsing numbers

          Try

            Dim post As String = myString.Substring(myIndex, myString.Length - myIndex) 'continuing from where prefix left off
            ' Cuts the suffix after its last digit, so a trailing non-digit tail is dropped before
            ' parsing.
            post = post.Substring(0, post.LastIndexOfAny(delim) + 1)
            Dim p1 As Integer = Integer.Parse(post)

            Dim otherPost As String = otherString.Substring(otherIndex, otherString.Length - otherIndex)
            otherPost = otherPost.Substring(0, otherPost.LastIndexOfAny(delim) + 1)
            Dim p2 As Integer = Integer.Parse(otherPost)

            ' Subtracts mine from other after implicit string-to-number conversion. For p10
            ' against p20 this gives 20 - 10 = 10, which is positive, so higher numbers sort
            ' first.
            intRV = otherPost - post

          Catch eCastFail As System.FormatException

            ' Treats the items as equal when a suffix cannot be parsed.
            intRV = 0

          End Try

        End If
      Else

        Return String.Compare(myString, otherString)

      End If
      Return intRV

    End Function
  End Class


End Class
