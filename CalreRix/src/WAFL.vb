Option Explicit On
Imports SynergyDatabaseInterface.SynergyDB
Imports CalreRix.WAFL
Imports LunCloneLib
Imports System.Runtime.InteropServices
Imports GaldaLor.Synergy.Data.DM

''' <summary>
''' The functions keep no state of their own; drive, LUN and platform figures come from
''' SynergyDataManager.getInstance or from the FilerDataSet the caller passes in, so results
''' depend on those tables being loaded.
''' </summary>
Public Module WAFL

    ''' <summary>
    ''' Patterns are tested in the order FC, ATA, SAS, SSD, so a model matching several takes
    ''' the first match. Nothing, an unknown RAID type, or a model matching no pattern keeps 14.
    ''' For example, "X300SAS" with RAID4 gives 8, and "X300SAS" with RAID-DP gives 16.
    ''' </summary>
    Public Function DefaultRGSize(ByVal DiskModel As String, ByVal RaidType As String) As Long
        Dim retVal As Long = 14
        If DiskModel Is Nothing OrElse RaidType Is Nothing Then Return retVal
        Select Case RaidType
            Case "RAID-DP"
                If DiskModel Like "*FC*" Then
                    retVal = 16
                ElseIf DiskModel Like "*ATA*" Then
                    retVal = 14
                ElseIf DiskModel Like "*SAS*" Then
                    retVal = 16
                ElseIf DiskModel Like "*SSD*" Then
                    retVal = 23
                End If
            Case "RAID4"
                If DiskModel Like "*FC*" Then
                    retVal = 8
                ElseIf DiskModel Like "*ATA*" Then
                    retVal = 7
                ElseIf DiskModel Like "*SAS*" Then
                    retVal = 8
                ElseIf DiskModel Like "*SSD*" Then
                    retVal = 8
                End If
            Case "RAID0"
                retVal = 8
        End Select

        Return retVal
    End Function

    ''' <summary>
    ''' Nothing inputs and unknown RAID types give 8. A Nothing ontapVersion is allowed and
    ''' counts as not 8.x. For example, an ATA model under RAID-DP gives 20 for "8.1" but 16 for
    ''' "7.3", and every non-ATA model under RAID-DP gives 28.
    ''' </summary>
    Public Function MaxRGSize(ByVal DiskModel As String, ByVal RaidType As String, ByVal ontapVersion As String) As Long
        Dim retVal As Long = 8
        If DiskModel Is Nothing OrElse RaidType Is Nothing Then Return retVal
        Select Case RaidType
            Case "RAID-DP"
                If DiskModel Like "*ATA*" Then
                    If ontapVersion IsNot Nothing AndAlso ontapVersion.StartsWith("8.") Then
                        retVal = 20
                    Else
                        retVal = 16
                    End If

                Else
                    retVal = 28
                End If
            Case "RAID4"
                If DiskModel Like "*ATA*" Then
                    retVal = 7
                Else
                    retVal = 14
                End If
            Case "RAID0"
                retVal = 26
        End Select

        Return retVal
    End Function

    ''' <summary>
    ''' Callers such as ValidDiskCountForRG, MaxinumDisksAllowforAggr and
    ''' CalculateDisksUsableSize depend on this. An unknown or Nothing RAID type matches no case
    ''' and gives 0 parity disks.
    ''' </summary>
    Public Function ParityDisksPerRG(ByVal RAIDType As String) As Long
        Dim retVal As Long = 0
        Select Case RAIDType
            Case "RAID-DP"
                retVal = 2
            Case "RAID4"
                retVal = 1
            Case "RAID0"
                retVal = 0
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' The minimum is the parity count plus one data disk. An unknown type gives 1, so
    ''' CalculateDisksUsableSize never raises the group size above 1 for it.
    ''' </summary>
    Public Function MinDisksPerRG(ByVal RAIDType As String) As Long
        Dim retVal As Long = 1
        Select Case RAIDType
            Case "RAID-DP"
                retVal = 3
            Case "RAID4"
                retVal = 2
            Case "RAID0"
                retVal = 1
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' Contains is case-sensitive and tested in order, so a model holding both ATA and FC is
    ''' "ATA". SAS maps to "FC" here. Any name matching none of these, including a LUN name,
    ''' becomes "LUN", which the size helpers use to choose a FilerDataSet lookup. A blank name
    ''' returns the empty string, so helpers treat it as a disk.
    ''' </summary>
    Public Function GetDiskType(ByVal diskModel As String) As String
        If diskModel.Trim.Length = 0 Then Return String.Empty
        Dim diskType As String = String.Empty
        If diskModel.Contains("ATA") Then
            diskType = "ATA"
        ElseIf diskModel.Contains("FC") Or diskModel.Contains("SAS") Then
            diskType = "FC"
        ElseIf diskModel.Contains("SSD") Then
            diskType = "SSD"
        Else
            diskType = "LUN"
        End If
        Return diskType
    End Function

    ''' <summary>
    ''' The remainder after full groups forms a partial group, and that group is invalid if it
    ''' could hold only parity disks. With RAID-DP and RGSize 16, 18 disks leave 2, which is not
    ''' above 2 parity, so the result is False. 19 disks leave 3 and 16 disks leave 0, and both
    ''' give True. A zero RGSize returns False before Mod can divide by zero.
    ''' </summary>
    Public Function ValidDiskCountForRG(ByVal DiskCount As Long, ByVal RGSize As Long, ByVal RAIDType As String) As Boolean
        If RGSize = 0 Then Return False
        Dim SpareCount As Long = DiskCount Mod RGSize
        If SpareCount > 0 And SpareCount <= ParityDisksPerRG(RAIDType) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Unknown units make UnitConvert return 0, so the result is 0. Formatting with "f" and
    ''' parsing back rounds to two decimals; for example, 16 TB to MB gives 16777216.00.
    ''' </summary>
    Public Function ConvertSize(ByVal Size As Double, ByVal InputUnit As String, ByVal ConvertUnit As String) As Double
        Dim retVal As Double
        If InputUnit = ConvertUnit Then
            retVal = Size
        Else
            retVal = Size * UnitConvert(InputUnit, ConvertUnit)
        End If
        Return CDbl(String.Format("{0:f}", retVal))
    End Function

    ''' <summary>
    ''' The result is the factor that multiplies a value in SrcUnit. It uses binary steps of
    ''' 1024, so GB to MB is 1024 and MB to GB is 1/1024. Any unit pair not listed falls out of
    ''' both Select blocks and returns 0, the Double default.
    ''' </summary>
    Public Function UnitConvert(ByVal SrcUnit As String, ByVal DestUnit As String) As Double
        Select Case SrcUnit
            Case "GB"
                Select Case DestUnit
                    Case "GB"
                        Return 1
                    Case "TB"
                        Return 1.0 / 1024
                    Case "MB"
                        Return 1024
                    Case "KB"
                        Return 1024 * 1024
                End Select
            Case "TB"
                Select Case DestUnit
                    Case "GB"
                        Return 1024
                    Case "TB"
                        Return 1
                    Case "MB"
                        Return 1024 * 1024
                    Case "KB"
                        ' The product 1073741824 is Integer arithmetic and still fits below
                        ' Integer.MaxValue.
                        Return 1024 * 1024 * 1024
                End Select
            Case "MB"
                Select Case DestUnit
                    Case "GB"
                        Return 1.0 / 1024
                    Case "TB"
                        Return 1.0 / 1024 / 1024
                    Case "MB"
                        Return 1
                    Case "KB"
                        Return 1024
                End Select
            Case "KB"
                Select Case DestUnit
                    Case "GB"
                        Return 1.0 / 1024 / 1024
                    Case "TB"
                        Return 1.0 / 1024 / 1024 / 1024
                    Case "MB"
                        Return 1.0 / 1024
                    Case "KB"
                        Return 1
                End Select
        End Select
    End Function
    ' *******************************************************************************************
    '       Given the information entered for LUN data, returns how much space is needed
    '     to hold the LUN (including Fractional reserve and Snapshot reserve on the LUN).
    '
    '        This function determines two important things:
    '             1.  LUN Used to write data (initial data as well as any update/new data)
    '             2.  LUN Reserve
    '
    ' *******************************************************************************************
    Public Function CalculateLUNEffectiveSize(ByVal Size As Double, ByVal Unit As String, ByVal Reserved As Boolean, _
                                                ByVal FractionalReserve As Double, ByVal SpaceForSnapShots As Double, _
                                                Optional ByVal OutputUnit As String = "MB", _
                                                Optional ByVal AllocatedPct As Integer = 100) As Double
        Dim usedspace As Double
        ' The used space is built in the input unit. It adds the allocated share of Size, the
        ' overwrite reserve and the snapshot space. For example, 100 GB at 100%, reserved,
        ' with FractionalReserve 100 and SpaceForSnapShots 0.2 gives 100 + 100 + 20 = 220 GB,
        ' which is 225280 MB.
        Dim Spacefor100pctOverwrite As Double = Size * (AllocatedPct / 100)
        Dim SpaceForMetaData As Double
        Dim SpaceForOverwrite As Double
        Dim fractionalreserve1 As Double
        Dim Spacerequiredforinternalwaflfiles As Double
        ' Values above 1 are read as percentages and values up to 1 as fractions. So 50 and
        ' 0.5 both mean half, while exactly 1 means the full size.
        If FractionalReserve > 1 Then
            fractionalreserve1 = FractionalReserve / 100
        Else
            fractionalreserve1 = FractionalReserve
        End If

        ' The overwrite reserve counts only when the LUN is reserved and some snapshot space
        ' is given.
        If SpaceForSnapShots > 0 And Reserved Then
            SpaceForOverwrite = Size * fractionalreserve1
        Else
            SpaceForOverwrite = 0
        End If

        ' SpaceForSnapShots is applied directly as a fraction, with no percentage conversion,
        ' so 0.2 means 20%.
        SpaceForMetaData = Size * SpaceForSnapShots

        usedspace = Spacefor100pctOverwrite + SpaceForOverwrite + SpaceForMetaData

        ' Size is converted to GB only to pick the internal-file allowance. usedspace was
        ' already computed from the unconverted Size, so this step must stay after that sum.
        If Unit <> "GB" Then Size = UnitConvert(Unit, "GB") * Size
        ' SpaceForOverwrite is zero whenever SpaceForSnapShots is zero, so this applies to
        ' every reserved LUN without snapshot space.
        If Reserved And SpaceForSnapShots = 0 And SpaceForOverwrite = 0 Then

            ' The thresholds are in GB and the allowances are in MB. For example, a 5 GB LUN
            ' gets 100 MB and a 50 GB LUN gets 1024 MB.
            If Size < 2 Then
                Spacerequiredforinternalwaflfiles = 20
            ElseIf Size < 10 Then
                Spacerequiredforinternalwaflfiles = 100
            Else
                Spacerequiredforinternalwaflfiles = 1024

            End If
        End If

        ' The sum is still in Unit here. If either unit is unknown, the factor is 0 and the
        ' sum becomes 0.
        usedspace = UnitConvert(Unit, OutputUnit) * usedspace

        ' The allowance stays at its default of 0 unless the reserved, no-snapshot case set
        ' it.
        If Spacerequiredforinternalwaflfiles > 0 Then
            Spacerequiredforinternalwaflfiles = UnitConvert("MB", OutputUnit) * Spacerequiredforinternalwaflfiles
            usedspace += Spacerequiredforinternalwaflfiles
        End If

        ''  rounding to two decimal palces 
        usedspace = Double.Parse(String.Format("{0:F}", usedspace))

        Return usedspace
    End Function

    ''' <summary>
    ''' The DiskSize will in GB if it is a LUN, otherwise Min capacity of the Drive as reported by PerfSTAT. in GB
    ''' </summary>
    ''' <param name="DiskSize"></param>
    ''' <param name="filerDS"></param>
    ''' <returns></returns>
    ''' <remarks>The DiskSize will in GB if it is a LUN, otherwise Min capacity of the Drive as reported by PerfSTAT. in GB</remarks>
    Public Function helperGetDiskRAWSize_GB(ByVal DiskSize As String, ByVal filerDS As FilerDataSet) As Long
        ' Disks are looked up in the drive catalog, and their marketing capacity is rounded by
        ' Convert.ToInt64. LUNs are matched by name in filerDS.VSeriesLUN.
        If GetDiskType(DiskSize) <> "LUN" Then
            ''Need to look up Disk Capacity as reported on the original PerfSTAT
            Dim drive As DriveRow = SynergyDataManager.getInstance.getDiskDrive(DiskSize)

            ' An unknown drive model gives 0, so CalculateRAWGBSize then totals 0.
            If drive Is Nothing Then Return 0


            Return Convert.ToInt64(drive.MarketingCapacity_GB)
        End If

        ' if DiskSize is a LUN
        Dim lunRows() As FilerDataSet.VSeriesLUNRow = CType(filerDS.VSeriesLUN.Select("VSeriesLunName='" & DiskSize.Replace("'", "''") & "'"), FilerDataSet.VSeriesLUNRow())
        If lunRows.Length > 0 Then
            ' CType rounds half to even, so 1536 MB, which is 1.5 GB, gives 2. A name with no
            ' matching row falls through and returns 0.
            Return CType(lunRows(0).VSeriesLunONTAPSize_MB / 1024, Long)
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Returns the high capacity of a DISK or the ONTAP Size of a LUN
    ''' based upon the disk  size in MB
    ''' 
    ''' </summary>
    ''' <param name="DiskSize"></param>
    ''' <param name="filerDS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function helperGetHighCapacitySize_MB(ByVal DiskSize As String, ByVal filerDS As FilerDataSet) As Long
        ' For disks this gives the catalog high physical capacity. For LUNs it gives the same
        ' ONTAP size in MB that helperGetDiskRightSize_MB returns.
        Dim isVSeriesLun As Boolean = False

        If GetDiskType(DiskSize) = "LUN" Then
            isVSeriesLun = True
        End If

        If isVSeriesLun = False Then

            Dim drive As DriveRow = SynergyDataManager.getInstance.getDiskDrive(DiskSize)

            If drive Is Nothing Then Return 0L

            ' Return kb/1024 to get MB
            Return Convert.ToInt64(drive.HighPhysCapacity_KiB / 1024)
        Else
            ' check vlun
            Dim lunRows() As FilerDataSet.VSeriesLUNRow = CType(filerDS.VSeriesLUN.Select("VSeriesLunName='" & DiskSize.Replace("'", "''") & "'"), FilerDataSet.VSeriesLUNRow())
            ' When no LUN row matches, the function ends without Return and yields 0, the Long
            ' default. MaxinumDisksAllowforAggr checks for this 0.
            If lunRows.Length > 0 Then
                Return CType(lunRows(0).VSeriesLunONTAPSize_MB, Long)
            End If
        End If
    End Function

    ''' <summary>
    ''' MaxinumDisksAllowforAggr uses this right-sized capacity for 7.3 and 8.x versions, and
    ''' CalculateDisksUsableSize uses it as the per-disk size.
    ''' </summary>
    Public Function helperGetDiskRightSize_MB(ByVal DiskSize As String, ByVal filerDS As FilerDataSet) As Long
        Dim isVSeriesLun As Boolean = False

        If GetDiskType(DiskSize) = "LUN" Then
            ''' this is a LUN
            isVSeriesLun = True
        End If

        If isVSeriesLun = False Then

            Dim drive As DriveRow = SynergyDataManager.getInstance.getDiskDrive(DiskSize)

            If drive Is Nothing Then Return 0

            ' KiB are divided by 1024 to give MB, rounded to the nearest whole number.
            Return Convert.ToInt64(drive.RightSizedCapacity_KiB / 1024)

        End If

        ' check vlun
        Dim lunRows() As FilerDataSet.VSeriesLUNRow = CType(filerDS.VSeriesLUN.Select("VSeriesLunName='" & DiskSize.Replace("'", "''") & "'"), FilerDataSet.VSeriesLUNRow())
        ' When no LUN row matches, the function ends without Return and yields 0.
        If lunRows.Length > 0 Then
            Return CType(lunRows(0).VSeriesLunONTAPSize_MB, Long)
        End If
    End Function


    ''' <summary>
    ''' Returns raw size
    ''' </summary>
    ''' <param name="DiskCount"></param>
    ''' <param name="DiskSize"></param>
    ''' <param name="filerDS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalculateRAWGBSize(ByVal DiskCount As Long, ByVal DiskSize As String, ByVal filerDS As FilerDataSet) As Long
        ' note: 1. Output size should always be GB, 
        ' 2. Even if LUN option is selected, DiskSize param should be just like the way,
        '    function is executed for normal disk(i.e. GB)
        Dim RAWGBsize As Long = 0
        ' An unknown model or LUN gives 0 per disk, so the total is 0. For example, 24 disks
        ' of 600 GB give 14400.
        Dim RAWGBOneDisk As Long = helperGetDiskRAWSize_GB(DiskSize, filerDS)

        Return RAWGBOneDisk * DiskCount

    End Function

    ''' <summary>
    ''' DiskSize should be as reported on PerfSTAT, in GB to use it to calculate the max number of disks available for an aggregate. Not in power of two as measured
    ''' in gigabytes
    ''' </summary>
    ''' <param name="diskSize"></param>
    ''' <param name="ontapVersion"></param>
    ''' <param name="RaidType"></param>
    ''' <param name="RGSize"></param>
    ''' <param name="isSyncMirrorEnabled"></param>
    ''' <param name="aggrAllocatedSizeMB"></param>
    ''' <param name="filerDS"></param>
    ''' <param name="aggrType"></param>
    ''' <returns>max number of disks available for an aggregate</returns>
    ''' <remarks>DiskSize should be as reported on PerfSTAT, in GB to use it to calculate the max number of disks available for an aggregate. Not in power of two as measured
    ''' in gigabytes</remarks>
    Public Function MaxinumDisksAllowforAggr(ByVal diskSize As String, ByVal ontapVersion As String, ByVal RaidType As String, ByVal RGSize As Integer, _
                                             ByVal isSyncMirrorEnabled As Boolean, ByVal aggrAllocatedSizeMB As Long, ByVal platform As String, ByVal filerDS As FilerDataSet, ByVal aggrType As SDS_Globals.AggregateType) As Integer

        Dim platformOSBindingRow As BoundPlatformOSRow
        Dim maxNumDisk As Integer = 0
        Dim highCapacitySizeMB As Long = 0
        Dim rightSizeMB As Long = 0

        ' Both sizes are fetched up front because the version branch below chooses which one
        ' divides the free space.
        highCapacitySizeMB = helperGetHighCapacitySize_MB(diskSize, filerDS)
        rightSizeMB = helperGetDiskRightSize_MB(diskSize, filerDS)

        ' The message box is modal. After it is dismissed, the calculation continues with the
        ' sizes found.
        If highCapacitySizeMB = 0 Or rightSizeMB = 0 Then
            MsgBox("Can't determine Disk size for " & diskSize, MsgBoxStyle.OkOnly)
        End If


        ' getMaxAggrMBSize returns MB, and subtracting what is already allocated leaves the
        ' remaining room. For example, 16 TB is 16777216 MB, and minus 1048576 allocated
        ' leaves 15728640.
        Dim maxSizeMB As Long = getMaxAggrMBSize(ontapVersion, platform, aggrType)
        ''Subtract Allocated Size from max Aggr size.
        maxSizeMB -= aggrAllocatedSizeMB
        ' This Object holds the number of RAID groups needed, and it is used through
        ' late-bound arithmetic.
        Dim numSpareDisk1 As Object
        Dim numParity As Integer = CType(ParityDisksPerRG(RaidType), Integer)
        ' Versions are matched by prefix. Versions matching neither branch leave maxNumDisk at
        ' 0, and the later cap logic then returns 0.
        If ontapVersion.StartsWith("7.2") Or ontapVersion.StartsWith("7.1") Or ontapVersion.StartsWith("7.0") Then
            ' maxnumDisk = maxsizeMB/Highcapacity from PerfSTAT 
            If highCapacitySizeMB <> 0 Then maxNumDisk = CType(maxSizeMB \ highCapacitySizeMB, Integer)
        ElseIf ontapVersion.StartsWith("7.3") Or ontapVersion.StartsWith("8.") Then
            'maxnumDisk = maxsizeMB/rightsized size from PerfSTAT 
            If rightSizeMB <> 0 Then maxNumDisk = CType(maxSizeMB \ rightSizeMB, Integer)

            ' Number of spare disks in the aggregate
            numSpareDisk1 = maxNumDisk \ (RGSize - numParity)
            If maxNumDisk Mod (RGSize - numParity) > 0 Then
                numSpareDisk1 += 1
            End If
            maxNumDisk += numSpareDisk1 * numParity
        End If

        ' SyncMirror doubles the count so the mirrored copy of every disk is included.
        If isSyncMirrorEnabled Then
            maxNumDisk = 2 * maxNumDisk
        End If
        ' Temporary fix to set max disks for lun = max disk
        If GetDiskType(diskSize) = "LUN" Then
            ' LUN names return here, so the platform drive-count limit below never applies to
            ' them.
            Return maxNumDisk
        End If

        ' If no platform and version row exists, maxDriveCount stays 0, which means no limit.
        platformOSBindingRow = SynergyDataManager.getInstance.getPlatformOSBindingRow(platform, ontapVersion)
        Dim drive As DriveRow = SynergyDataManager.getInstance.getDiskDrive(diskSize)
        Dim maxDriveCount As Object = 0

        If Not platformOSBindingRow Is Nothing Then
            maxDriveCount = SynergyDataManager.getInstance.getMaxDriveCountForDriveModel(platformOSBindingRow, drive)

        End If
        ' A limit of 0 means unknown, and otherwise the smaller value wins. For example, a
        ' limit of 84 against 116 returns 84, while a limit of 0 returns 116.
        If maxDriveCount = 0 Or maxDriveCount > maxNumDisk Then
            Return maxNumDisk
        End If

        Return CType(maxDriveCount, Integer)
    End Function

    ''' <summary>
    ''' For disks the factor converts to KB: MB gives 1024 and GB gives 1048576. For LUNs it
    ''' converts to MB, where GB gives 1024. Any other unit gives 1.
    ''' </summary>
    Public Function getDiskSizeUnitConverter(ByVal unit As String, Optional ByVal isVSeriesLun As Boolean = False) As Double

        Dim retVal = 1
        If isVSeriesLun Then

            If unit = "MB" Then
                retVal = 1
            ElseIf unit = "GB" Then
                retVal = 1024
            End If

        ElseIf unit = "MB" Then
            retVal = 1024
        ElseIf unit = "GB" Then
            retVal = 1024 * 1024
        End If
        Return retVal
    End Function


    ''' <summary>
    ''' The count is halved for SyncMirror and split into ceiling groups, and parity is removed
    ''' per group. Then 20.5 MB per data disk is subtracted, 90% is kept and the snap reserve
    ''' fraction is removed. For example, 32 disks with RGSize 16, RAID-DP, 100000 MB each and
    ''' SnapReserve 0.05 give 28 data disks and 2393509 MB.
    ''' </summary>
    Public Function CalculateDisksUsableSize(ByVal DiskModel As String, _
                               ByVal DiskCount As Long, _
                               ByVal RGSize As Long, _
                               ByVal RaidType As String, _
                               ByVal SnapReserve As Double, _
                               ByVal SyncMirrored As Boolean, _
                               ByVal filerDS As FilerDataSet, _
                               Optional ByVal unit As String = "MB", Optional ByVal includeParityDisks As Boolean = True) As ULong
        Dim usableSizeMB1 As Integer = 0
        Dim maxNumDisk1 As Long
        Dim numRGs As UInteger = 0
        Dim numParity As Long = 0
        Dim numDataDisks1 As Long = 0
        Dim minDiskPerRG As Long = 2
        Dim usableSize As ULong
        Dim SpareSizeMB As Long = 0
        numDataDisks1 = 0
        maxNumDisk1 = 0
        Dim totalSpareDisks As Long = 0
        minDiskPerRG = 2
        ' A Nothing model returns 0 here, and an empty model returns 0 after the group count
        ' is computed.
        If DiskModel Is Nothing Then Return 0
        If DiskCount = 0 Then Return 0
        If includeParityDisks Then
            numParity = ParityDisksPerRG(RaidType)
        Else
            numParity = 0
        End If

        minDiskPerRG = MinDisksPerRG(RaidType)
        'if RGsize is lessthan minDiskPerRG then RGSize = MindiskperRG
        If RGSize < minDiskPerRG Then RGSize = minDiskPerRG
        'If SynMirror is enabled then  half the selected disks and insert mirrored disks.
        If (SyncMirrored) Then
            ' An odd count drops the unpaired disk, so 25 disks become 12 per side.
            If (DiskCount Mod 2 = 0) Then
                DiskCount /= 2
            Else
                DiskCount = (DiskCount - 1) / 2
            End If
        End If

        ' Every group, including a partial last one, is charged full parity. For example, 28
        ' disks with RGSize 16 give 1.75, which rounds up to 2 groups.
        numRGs = CType(Math.Ceiling(DiskCount / RGSize), UInteger)
        ' If the we have any SpareDisks 
        SpareSizeMB = DiskCount Mod RGSize
        ' If Model is NULL then ( select disk model for this aggregate)
        If DiskModel = "" Then
            Return 0
        End If

        ' LUN names resolve through filerDS. An unknown model or unmatched LUN gives 0, which
        ' returns 0 below.
        usableSizeMB1 = CInt(helperGetDiskRightSize_MB(DiskModel, filerDS))

        'RightSized Disk size is 0 always return 0
        If usableSizeMB1 <= 0 Then Return 0
        numDataDisks1 = (numRGs * numParity)

        'Number of usable data disks is total number of disks minus parity disks
        numDataDisks1 = (DiskCount - numDataDisks1)
        'Exit if the number of data disks is 0
        If numDataDisks1 >= 1 Then
            'WAFL= 0.5% + time stamp 10% +1% inode
            'Percentage is different only for ATA due to lesser reserve, however the footprint is the same
            totalSpareDisks = numDataDisks1 * 20.5
            'If the size is <= 0 then exit
            If usableSizeMB1 * numDataDisks1 - totalSpareDisks <= 0 Then
                Return 0
            End If

            ' SnapReserve is a fraction, so 0.05 keeps 95% and 1 leaves nothing.
            usableSize = CType((usableSizeMB1 * numDataDisks1 - totalSpareDisks) * 0.9 * (1 - SnapReserve), ULong)

            ' An unit outside these four returns 0. The GB and TB results are rounded when
            ' converted to UInteger.
            Select Case unit
                Case "KB"
                    Return CType((usableSize * 1024), ULong)
                Case "MB"
                    Return CType(usableSize, UInteger)
                Case "GB"
                    Return CType(usableSize / 1024, UInteger)
                Case "TB"
                    Return CType(usableSize / 1024 / 1024, UInteger)
            End Select
        End If

    End Function

    ''' <summary>
    ''' maxAggMBSize holds TB until the final conversion. Convert.ToInt64 rounds fractional
    ''' table values.
    ''' </summary>
    Public Function getMaxAggrMBSize(ByVal ontapversion As String, ByVal platform As String, ByVal aggrType As SDS_Globals.AggregateType) As Long
        Dim maxAggMBSize As Long = 0
        Dim row As BoundPlatformOSRow = SynergyDataManager.getInstance.getPlatformOSBindingRow(platform, ontapversion)
        If Not row Is Nothing Then
            If aggrType = SDS_Globals.AggregateType.Aggr32Bit Then
                If Not row.IsMaxAggrSize32bit_TBNull Then
                    maxAggMBSize = Convert.ToInt64(row.MaxAggrSize32bit_TB)
                End If
            ElseIf aggrType = SDS_Globals.AggregateType.Aggr64Bit Then
                If Not row.IsMaxAggrSize64bit_TBNull Then
                    maxAggMBSize = Convert.ToInt64(row.MaxAggrSize64bit_TB)
                End If
            End If
        End If
        ' if lookup fails get default values.
        If maxAggMBSize = 0 Then
            If aggrType = SDS_Globals.AggregateType.Aggr32Bit Then
                maxAggMBSize = 16
            ElseIf aggrType = SDS_Globals.AggregateType.Aggr64Bit Then
                maxAggMBSize = 100
            End If
        End If
        ' For example, 16 TB becomes 16777216 MB; the two-decimal rounding in ConvertSize does
        ' not change whole numbers.
        Return CType(ConvertSize(maxAggMBSize, "TB", "MB"), Long)
    End Function


    ''' <summary>
    '''  Returns the disksize as a multiple of 2. ex disk 120GB would return 256GB
    ''' </summary>
    ''' <param name="diskSize"></param>
    ''' <param name="filerDS"></param>
    ''' <returns>  Returns the disksize as a multiple of 2. ex disk 120GB would return 256GB </returns>
    ''' <remarks></remarks>
    Public Function helperGetDiskOntapSize_GB(diskSize As String, filerDS As FilerDataSet) As Long
        ' A blank name returns 0. Disks take SDS_ONTAPSize_GB from the catalog, and an unknown
        ' model leaves 0.
        If diskSize.Trim.Length = 0 Then Return 0

        Dim ontapSize As Long = 0

        If GetDiskType(diskSize) <> "LUN" Then
            ''Need to look up Disk Capacity as reported on the original PerfSTAT
            Dim drive As DriveRow = SynergyDataManager.getInstance.getDiskDrive(diskSize)

            If drive IsNot Nothing Then
                ontapSize = Convert.ToInt64(drive.SDS_ONTAPSize_GB)
            End If

        Else
            ' if DiskSize is a LUN
            Dim lunRows() As FilerDataSet.VSeriesLUNRow = CType(filerDS.VSeriesLUN.Select("VSeriesLunName='" & diskSize.Replace("'", "''") & "'"), FilerDataSet.VSeriesLUNRow())
            If lunRows.Length > 0 Then
                ' The LUN size in MB is divided by 1024 and rounded half to even. An unmatched
                ' LUN name returns 0.
                Return CType(lunRows(0).VSeriesLunONTAPSize_MB / 1024, Long)
            End If


        End If
        Return ontapSize
    End Function

    ''' <summary>
    ''' Supports Raid4, RaidDP and RAID0
    ''' Validates if the RGSize is less than the max allowed 
    ''' </summary>
    ''' <param name="DiskModel"></param>
    ''' <param name="RaidType"></param>
    ''' <param name="RGSize"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Public Function IsRGSizeValid(ByVal DiskModel As String, _
                                  ByVal RaidType As String, _
                                  ByVal RGSize As Integer, ByVal ontapVersion As String) As Boolean
        ' Only the upper bound is checked, and a size equal to the maximum counts as valid.
        ' For example, RAID4 on an ATA model allows 7, so an RGSize of 8 gives False. A
        ' Nothing model or RAID type keeps the default of 8.
        Dim maxRGSize1 As Integer = 8
        If DiskModel IsNot Nothing AndAlso RaidType IsNot Nothing Then
            maxRGSize1 = CType(MaxRGSize(DiskModel, RaidType, ontapVersion), Integer)
        End If

        Return CBool(IIf(maxRGSize1 < RGSize, False, True))

    End Function

    ''' <summary>
    ''' Any checksum type other than "Block", including Nothing, uses a multiplier of 1. For
    ''' example, 102400 MB with "Block" gives 102400 × 0.99 × 0.875 = 88704, and CLng rounds the
    ''' result.
    ''' </summary>
    Public Function getONTAPMB(ByVal VSeriesLUNSize_MB As Long, ByVal checkSumType As String) As Long
        Dim CheckSumTypeMultiplier As Double

        If checkSumType = "Block" Then
            CheckSumTypeMultiplier = 0.875
        Else

            CheckSumTypeMultiplier = 1
        End If
        Dim ONTAPLUNSize_MB As Long = CLng(((VSeriesLUNSize_MB * 0.99) * CheckSumTypeMultiplier))

        Return ONTAPLUNSize_MB
    End Function

    ''' <summary>
    ''' This inverts getONTAPMB, so 88704 MB with "Block" returns 102400. Because each direction
    ''' rounds, a round trip can differ by about one MB.
    ''' </summary>
    Public Function getVSeriesLUNSizeMB(ByVal ONTAPLUNSize_MB As Long, ByVal checkSumType As String) As Long
        Dim CheckSumTypeMultiplier As Double

        If checkSumType = "Block" Then
            CheckSumTypeMultiplier = 0.875
        Else

            CheckSumTypeMultiplier = 1
        End If
        'REVERSE (((vslun * 0.99) * CheckSumTypeMultiplier) = ONTAPLUNSize Then
        'vslun =      ONTAPLUNSize_MB/ 0.99 / CheckSumTypeMultiplier
        Dim LUNSize_MB As Long = CLng(((ONTAPLUNSize_MB / 0.99) / CheckSumTypeMultiplier))

        Return LUNSize_MB
    End Function


End Module
