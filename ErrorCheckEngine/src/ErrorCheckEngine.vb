Imports CalreRix

''' <summary>
''' Runs every design check against one FilerDataSet and collects the results in the shared
''' ErrDS.List, which each checker only appends to. RunErrorCheck clears the list first, so
''' afterwards it holds only this run's rows, and it then calls the checkers in a fixed order that
''' sets the order of the rows. Two of the checks are local: CabinetCollisionCheck walks each
''' storage system's disk shelves and asks DBHelper for slot clashes, and
''' ApplicationStorageSpaceCheck compares each application's allocated space with its required size
''' through SpaceCalculator.
''' </summary>
Public Module ErrorCheckEngine

  '*******************************************
  '
  ' ErrorCheckEngine
  ' IMPORTANT Note: SDS, Application and LogErrors do *not* 
  ' have ParentFlexVol value for Oceanstore import
  ' So if you have flexvol name, you need to get the parent
  ' flexvol object in order to get the aggregate
  '
  '*******************************************
  Public Sub RunErrorCheck(ByVal FilerDS As FilerDataSet, ByRef ErrDS As ErrorList, Optional ByVal FeatureAdvanced As Boolean = True)
    'Empty the console's Error and Warning List Datatable
    ErrDS.List.Clear()

    'Check errors in aggregates
    ErrorCheck_Aggregates.Check_Aggrs(FilerDS, ErrDS)

    'Check Errors in FlexVol -
    ErrorCheck_Volumes.Check_Volumes(FilerDS, ErrDS)

    'Check errors in LUNs
    ErrorCheck_LUNs.Check_LUNs(FilerDS, ErrDS)

    'Check disk type exists on head
    ErrorCheck_Disks.Check_Disks(FilerDS, ErrDS)

    'Check drive allocation limits
    ErrorCheck_Disks.CheckMaxDriveLimit(FilerDS, ErrDS)

    'Check ShelfMapping Map
    ErrorCheck_Disks.Check_ShelfMapping(FilerDS, ErrDS)

    ' Like every call here, it reads FilerDS and adds any findings to ErrDS.List without removing
    ' what earlier checks added.
    ErrorCheck_Disks.Check_FMCDiskMapping(FilerDS, ErrDS)

    'Check unassigned disks
    ErrorCheck_Disks.check_UnAssignedDisks(FilerDS, ErrDS)

    'Check iGroups
    ErrorCheck_iGroups.Check_iGroups(FilerDS, ErrDS)

    'Check SnapMirror Settings
    ErrorCheck_SnapMirror.Check_SnapMirror(FilerDS, ErrDS)

    'Check MultiStore Settings
    ErrorCheck_MultiStore.Check_MultiStore(FilerDS, ErrDS)

    'Check Host Systems
    ErrorCheck_Hosts.Check_Hosts(FilerDS, ErrDS)

    'Check SAN
    ErrorCheck_SAN.Check_SAN(FilerDS, ErrDS)
    ' The zoning and connectivity checks run after Check_SAN, so their rows follow its rows in the
    ' list.
    ErrorCheck_SAN.Check_Zoning(FilerDS, ErrDS)
    ErrorCheck_SAN.Check_SAN_Connectivity(FilerDS, ErrDS)

    'Check CabinetCollision
    CabinetCollisionCheck(FilerDS, ErrDS)

    'Application storage check
    ApplicationStorageSpaceCheck(FilerDS, ErrDS)

    'Disk path check
    ErrorCheck_Disks.Check_SinglePath(FilerDS, ErrDS)

    'Check Shelf Duplicate
    ErrorCheck_Disks.ShelfDuplicateCheck(FilerDS, ErrDS)
  End Sub

  ' Remember shelf positions are specific to a particular cabinet.
  ' We need to start on an outer loop and check each cabinet.
  ' This is a stripped down version of checkSlotCollisions in diskshelfform.frmdiskshelf

  Private Sub CabinetCollisionCheck(ByVal FilerDS As FilerDataSet, ByRef myErrDS As ErrorList)
    Dim CabinetSlot As Long
    Dim Cabinet As Long
    Dim ClusterID As Long
    Dim DiskShelfId As Long
    Dim dba As DBHelper
    Dim msg As String
    Dim stacknumber As Long
    Dim StackID As Long
    Dim bExists As Boolean = False
    Dim ReturnCode As Long = 3 ' am only looking for a critical AKA error level 1 (critical)

    ' One helper is built over the whole data set and reused for every shelf's collision query.
    dba = New DBHelper(FilerDS)
    ' ClusterID is taken from the outer row and passed as part of the slot key, together with the
    ' cabinet and the slot.
    For Each drClusters As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem.Rows
      ClusterID = drClusters.ClusterID
      ' loop through all the diskshelves in the cabinet to get each element of the key
      For Each myDRShelf As FilerDataSet.DiskShelfRow In drClusters.GetDiskShelfRows
        CabinetSlot = myDRShelf.CabinetSlot
        Cabinet = myDRShelf.Cabinet
        DiskShelfId = myDRShelf.DiskShelfID
        Dim drShelfStack As FilerDataSet.ShelfStackRow = myDRShelf.ShelfStackRow
        ' A shelf with no stack row is skipped, so it is never reported even if its slot clashes
        ' with another shelf.
        If Not drShelfStack Is Nothing Then
          StackID = drShelfStack.StackID
          stacknumber = drShelfStack.StackNumber
          ' find all diskshelves with the same cabinet key but not the same disksheilfid.
          bExists = dba.CheckForCabinetSlotCollisions2(ClusterID, Cabinet, CabinetSlot, DiskShelfId)
          ' Each shelf that clashes adds its own row, keyed by StackID and not by shelf. Two
          ' clashing shelves in one stack therefore give two identical warnings.
          If bExists Then
            msg = "Cabinet slot position collides on " + drClusters.ClusterName + " Stack " + stacknumber.ToString + "."
            myErrDS.List.AddListRow(StackID, msg, drClusters.ClusterName, "DiskShelf Position Collision", " Stack " + stacknumber.ToString, "Warning")
          End If
        End If
      Next
    Next
  End Sub

  ''' <summary>
  ''' Adds a warning for each application whose allocated space is strictly below StorageReqSize.
  ''' For example, required 500 and allocated 450 gives a row, while allocated 500 gives none.
  ''' </summary>
  Private Sub ApplicationStorageSpaceCheck(ByVal FilerDS As FilerDataSet, ByRef myErrDS As ErrorList)

    Dim curApplicationSpace As Double
    Dim curASFSpace As Double
    Dim errWarningMessage As String
    Dim ReqSpace As Double

    ' One calculator is shared by all applications in the loop.
    Dim SpaceCalculator As New SpaceCalculator(FilerDS)

    For Each drApplication As FilerDataSet.ApplicationRow In FilerDS.Application
      ReqSpace = drApplication.StorageReqSize
      curApplicationSpace = SpaceCalculator.getApplicationAllocatedSpace(drApplication)

      If curApplicationSpace < ReqSpace Then
        errWarningMessage = "Application do not have enough space allocated to meet the required space. "
        ' The row carries AppID as its ID and an empty node name, because an application is not
        ' tied to one controller here.
        myErrDS.List.AddListRow(drApplication.AppID, errWarningMessage, "", "Application", drApplication.AppName, "Warning")
      End If
    Next
  End Sub
End Module
