Public Class DBHelper
    ''' <summary>
    ''' Shared by every method in the class: all lookups read from it and all creates, clones and
    ''' edits write into it. It is set once by the constructor. JoinTables also adds and then
    ''' removes a temporary relation on it.
    ''' </summary>
    Dim filerDS As FilerDataSet
    ''' <summary>
    ''' Entries are "Table.Column" strings, or bare names with no dot. BuildTempTable and
    ''' GetTableColumns split each entry on its last two dot segments. It must be filled before
    ''' JoinTables runs, because the joined table only gets the columns listed here.
    ''' </summary>
    Public ColumnList As New ArrayList

    Public Sub New(ByVal filerDS As FilerDataSet)
        Me.filerDS = filerDS
    End Sub

    ''' <summary>
    ''' Builds the empty result schema for JoinTables, one column per ColumnList entry. For
    ''' "Filer.Host Name" the column is named "Filer_Host_Name" and copies its type and MaxLength
    ''' from filerDS. The named table and column must exist there, or the Tables/Columns lookup
    ''' fails.
    ''' </summary>
    Private Function BuildTempTable() As DataTable
        Dim Col As DataColumn, Template As DataColumn, colName As String, ParentName As String, ChildName As String
        Dim TempTable As New DataTable

        For Each colName In ColumnList
            ParentName = ParseNextToLastDot(colName)
            ChildName = ParseLastDot(colName)

            ' With no dot, ParseNextToLastDot returns Nothing, and VB string equality treats
            ' Nothing as "". A bare entry therefore becomes an Integer column under its own name.
            If ParentName = "" Then
                Col = New DataColumn(ChildName)
                Col.DataType = GetType(Integer)
            Else
                Template = filerDS.Tables(ParentName).Columns(ChildName)
                Col = New DataColumn(TabColName(ParentName, ChildName))
                Col.DataType = Template.DataType
                Col.MaxLength = Template.MaxLength
            End If
            TempTable.Columns.Add(Col)
        Next
        Return (TempTable)
    End Function

    ''' <summary>
    ''' Joins LeftTable to RightTable, matching LeftColumn against RightColumn by value. Every join
    ''' is built as a LEFT join from a temporary DataRelation: RightTable's column is the parent and
    ''' LeftTable's column is the child. Each left row's parent rows are its matches. Only
    ''' ColumnList columns of the two tables are copied. JoinType must be exactly "INNER", "LEFT",
    ''' "RIGHT" or "FULL"; anything else throws ApplicationException.
    ''' </summary>
    Public Function JoinTables(ByVal LeftTable As DataTable, ByVal RightTable As DataTable, ByVal LeftColumn As String, ByVal RightColumn As String, ByVal JoinType As String) As DataTable
        Dim TempTable As DataTable = BuildTempTable()
        Dim col As String
        Dim LeftTableCursor As DataRow, TempCursor As DataRow
        Dim ParentRows() As DataRow, ParentRow As DataRow
        Dim RightColumnName As String, LeftColumnName As String
        Dim LeftTableColumns As ArrayList, RightTableColumns As ArrayList
        Dim OffsetCursor As DataRow
        Dim RightJoin As DataTable, LeftJoin As DataTable


        LeftColumnName = LeftColumn
        RightColumnName = RightColumn

        Select Case JoinType
            Case "INNER"
                ' Nothing to do here!
            Case "LEFT"
                ' Nothing to do here!

            Case "RIGHT"
                ' Do a "LEFT" join, but with RightTable and LeftTable
                ' reversed.
                Dim SwapTable As DataTable = LeftTable
                ' RIGHT is turned into a LEFT join by swapping the tables and key column names.
                ' The rest of the method then only has to handle the INNER and LEFT cases.
                LeftTable = RightTable
                RightTable = SwapTable
                LeftColumnName = RightColumn
                RightColumnName = LeftColumn
                JoinType = "LEFT"
            Case "FULL"
                ' Do two left joins
                RightJoin = JoinTables(RightTable, LeftTable, RightColumn, LeftColumn, "LEFT")
                LeftJoin = JoinTables(LeftTable, RightTable, LeftColumn, RightColumn, "LEFT")
                ' Add the rows that are not already in LeftJoin to LeftJoin. Hopefully
                ' LeftJoin's columns are correct.
                Dim RowsToAdd() As DataRow = RightJoin.Select(TabColName(LeftTable.TableName, LeftColumn) & " is null")
                Dim row As DataRow
                For Each row In RowsToAdd
                    LeftJoin.ImportRow(row)
                Next
                Return (LeftJoin)
            Case Else
                Throw New ApplicationException("SQL syntax error: Unknown Join type '" & JoinType & "'")
        End Select

        ' createConstraints is False, so no unique or foreign-key constraint is imposed on the
        ' existing data. Both tables must belong to filerDS, and no relation named
        ' "__RELATIONSHIP__" may already be present when this runs.
        filerDS.Relations.Add(New DataRelation("__RELATIONSHIP__", RightTable.Columns(RightColumnName), LeftTable.Columns(LeftColumnName), False))

        ' OffsetCursor keeps a copy of the left-side values. When one left row has several
        ' matches, each output row starts from this copy.
        OffsetCursor = TempTable.NewRow()
        LeftTableColumns = GetTableColumns(LeftTable.TableName)
        RightTableColumns = GetTableColumns(RightTable.TableName)
        For Each LeftTableCursor In LeftTable.Rows
            ParentRows = LeftTableCursor.GetParentRows("__RELATIONSHIP__")
            ' UBound of an empty array is -1. An INNER join therefore drops left rows with no
            ' match, while LEFT keeps them.
            If ((UBound(ParentRows) >= 0) Or (JoinType <> "INNER")) Then
                TempCursor = TempTable.NewRow()
                For Each col In LeftTableColumns
                    TempCursor(TabColName(LeftTable.TableName, col)) = LeftTableCursor(col)
                Next
                ' With -1 (no match) the right-side columns stay DBNull. With 0 there is one match
                ' and one output row. Otherwise there is one output row per match: a left row
                ' whose key 5 matches two right rows yields two rows with the same left values.
                Select Case UBound(ParentRows)
                    Case -1
                        TempTable.Rows.Add(TempCursor)
                    Case 0
                        ParentRow = ParentRows(0)
                        For Each col In RightTableColumns
                            TempCursor(TabColName(RightTable.TableName, col)) = ParentRow(col)
                        Next
                        TempTable.Rows.Add(TempCursor)
                    Case Else
                        OffsetCursor.ItemArray = TempCursor.ItemArray
                        For Each ParentRow In ParentRows
                            TempCursor = TempTable.NewRow()
                            TempCursor.ItemArray = OffsetCursor.ItemArray
                            For Each col In RightTableColumns
                                TempCursor(TabColName(RightTable.TableName, col)) = ParentRow(col)
                            Next
                            TempTable.Rows.Add(TempCursor)
                        Next
                End Select

            End If
        Next

        ' Removing the relation lets the next call, including the second recursive call of a FULL
        ' join, add it again under the same name.
        filerDS.Relations.Remove("__RELATIONSHIP__")

        Return (TempTable)
    End Function

    ''' <summary>
    ''' Gives the same result as TabColName. Spaces become underscores and surrounding brackets are
    ''' trimmed, so "[Disk Shelf]" and "Shelf ID" give "Disk_Shelf_Shelf_ID".
    ''' </summary>
    Private Function MakeColumnName(ByVal TableName As String, ByVal ColumnName As String) As String
        Return (TableName.Replace(" ", "_").Trim("[]".ToCharArray) & "_" & ColumnName.Replace(" ", "_").Trim("[]".ToCharArray))
    End Function

    ''' <summary>
    ''' Returns the segment before the last dot, so "a.b.c" gives "b". It returns Nothing when there
    ''' is no dot, or when the only dot is at position 0, because IndexOf must be greater than 0.
    ''' </summary>
    Private Function ParseNextToLastDot(ByVal buf As String) As String
        Dim words() As String

        If buf.IndexOf(".") > 0 Then
            words = buf.Split(CChar("."))
            Return (words(UBound(words) - 1))
        End If
        Return (Nothing)
    End Function

    ''' <summary>
    ''' Returns the segment after the last dot, so "a.b.c" gives "c". A string without a dot, or
    ''' with only a leading dot, is returned whole.
    ''' </summary>
    Private Function ParseLastDot(ByVal buf As String) As String
        Dim words() As String
        If buf.IndexOf(".") > 0 Then
            words = buf.Split(CChar("."))
            Return (words(UBound(words)))
        End If
        Return (buf)

    End Function
    ''' <summary>
    ''' Collects the bare column names of the ColumnList entries whose table segment equals Table
    ''' exactly. JoinTables uses these lists to decide which source columns to copy into each output
    ''' row.
    ''' </summary>
    Private Function GetTableColumns(ByVal Table As String) As ArrayList
        Dim ThisTable As New ArrayList
        Dim TableName As String
        Dim colname As String
        Dim buf As String

        For Each colname In ColumnList
            TableName = ParseNextToLastDot(colname)
            buf = ParseLastDot(colname)

            If TableName = Table Then
                ThisTable.Add(buf)
            End If
        Next

        Return (ThisTable)

    End Function

    ''' <summary>
    ''' JoinTables and BuildTempTable both name result columns through this function, so the copied
    ''' values land in the columns the schema created.
    ''' </summary>
    Private Function TabColName(ByVal TableName As String, ByVal ColumnName As String) As String
        Return (TableName.Replace(" ", "_").Trim("[]".ToCharArray) & "_" & ColumnName.Replace(" ", "_").Trim("[]".ToCharArray))
    End Function

    ''' <summary>
    ''' The switch ID must exist, because FindBySwitchID returns Nothing for an unknown key and
    ''' Manufacturer is read without a check. The comparison is exact and case-sensitive.
    ''' </summary>
    Public Function IsCiscoSwitch(ByVal SwitchID As Long) As Boolean
        Dim SwRow As FilerDataSet.FCSwitchRow

        SwRow = filerDS.FCSwitch.FindBySwitchID(SwitchID)
        If SwRow.Manufacturer = "Cisco" Then
            Return (True)
        End If

        Return (False)
    End Function

    ''' <summary>
    ''' Same lookup and exact Manufacturer comparison as IsCiscoSwitch, with a different
    ''' manufacturer string.
    ''' </summary>
    Public Function IsBrocadeSwitch(ByVal SwitchID As Long) As Boolean
        Dim SwRow As FilerDataSet.FCSwitchRow

        SwRow = filerDS.FCSwitch.FindBySwitchID(SwitchID)
        If SwRow.Manufacturer = "Brocade" Then
            Return (True)
        End If

        Return (False)
    End Function

    ''' <summary>
    ''' A switch named "sw1" with Manufacturer "mfr" and Model "m1" gives "sw1 (mfr m1)".
    ''' </summary>
    Public Function MakeSwitchLabel(ByVal SwitchRow As FilerDataSet.FCSwitchRow) As String

        Return (SwitchRow.Name & " (" & SwitchRow.Manufacturer & " " & SwitchRow.Model & ")")

    End Function
    Public Function MakeModuleLabel(ByVal ModuleRow As FilerDataSet.FCSwitchModuleRow) As String

        Return ("Module Slot " & ModuleRow.Slot & " (" & ModuleRow.Name & ")")

    End Function

    ''' <summary>
    ''' Points a switch port at a connected item, identified by its type and ID. For any type other
    ''' than an FCVI port, an earlier port already pointing at the same item is cleared first, so
    ''' the item ends up attached to one port. FCVI connections skip this step, so several ports can
    ''' point at the same card.
    ''' </summary>
    Public Sub MakeSwitchPortConnection(ByVal PortID As Long, ByVal ConnectionType As SDS_Globals.NodeType, ByVal ConnectionID As Long)
        Dim FCSwitchPortRow As FilerDataSet.FCSwitchPortRow
        Dim Rows() As FilerDataSet.FCSwitchPortRow
        Dim whereClause As String

        FCSwitchPortRow = filerDS.FCSwitchPort.FindByPortID(PortID)

        ' If the new connection is a NON-vi node, make sure to break the previous.
        If ConnectionType <> SDS_Globals.NodeType.FCVIPort Then
            ' A shelf stack is only released from ports on the same switch. This lets one stack
            ' stay connected to ports on other switches.
            If ConnectionType = SDS_Globals.NodeType.ShelfStack Then 'it can be multiple cascaded Shelf module connecting to different ports of the same switch
                whereClause = "switchid= " & FCSwitchPortRow.SwitchID & " And ConnectedItemType = " & ConnectionType & " AND ConnectedItemID = " & ConnectionID
            Else
                whereClause = "ConnectedItemType = " & ConnectionType & " AND ConnectedItemID = " & ConnectionID
            End If

            Rows = filerDS.FCSwitchPort.Select(whereClause)
            ' Only the first matching port is cleared. The -1 ID and type are the "not connected"
            ' values that MakeConnectedItemName turns into an empty name. If this same port was
            ' the match, it is cleared here and set again just below.
            If Rows.Length > 0 Then
                Rows(0).BeginEdit()
                Rows(0).ConnectedItemID = -1
                Rows(0).ConnectedItemType = -1
                Rows(0).EndEdit()
                Rows(0).AcceptChanges()
            End If
        End If

        ' PortID must exist, because FCSwitchPortRow is used without a Nothing check.
        ' AcceptChanges commits the edit so the row does not stay marked as modified.
        FCSwitchPortRow.BeginEdit()
        FCSwitchPortRow.ConnectedItemID = ConnectionID
        FCSwitchPortRow.ConnectedItemType = ConnectionType
        FCSwitchPortRow.EndEdit()
        FCSwitchPortRow.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Builds a display name for whatever the port is connected to. It returns "" when the ID or
    ''' type is null or the ID is negative. Types not listed, such as the 999 written by
    ''' ClearFCSwitchPortConnection, also give "". Every FC port variant shares MakeFCPortFullName.
    ''' </summary>
    Public Function MakeConnectedItemName(ByVal PortRow As FilerDataSet.FCSwitchPortRow) As String
        Dim RetVal As String = ""
        Dim CIT As SDS_Globals.NodeType

        If (Not PortRow.IsConnectedItemIDNull) AndAlso (Not PortRow.IsConnectedItemTypeNull) Then
            CIT = PortRow.ConnectedItemType
            If PortRow.ConnectedItemID < 0 Then
                Return ("")
            Else

                Select Case CIT
                    Case SDS_Globals.NodeType.HBA
                        RetVal += MakeHBAFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.SwitchPort
                        RetVal += MakeSwitchPortFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.FCPort_Initiator
                        RetVal += MakeFCPortFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.FCPort_Target
                        RetVal += MakeFCPortFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.FCPort
                        RetVal += MakeFCPortFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.FCVIPort
                        RetVal += MakeFCVIPortFullName(PortRow.ConnectedItemID)
                    Case SDS_Globals.NodeType.ShelfStack
                        RetVal += MakeShelfPortFullName(PortRow.ConnectedItemID)
                End Select

            End If
        Else
            Return ("")
        End If

        Return (RetVal)
    End Function

    ''' <summary>
    ''' Existing is set to False to mark the member as newly designed. Any exception from the add,
    ''' for example a constraint violation on a duplicate row, is discarded: the caller gets no
    ''' signal and no row is added.
    ''' </summary>
    Public Sub MakeZoneMember(ByVal ZoneID As Long, ByVal MemberID As Long, ByVal MemberType As SDS_Globals.NodeType)
        Dim ZoneMemberRow As FilerDataSet.ZoneMemberRow

        ZoneMemberRow = filerDS.ZoneMember.NewZoneMemberRow
        ZoneMemberRow.MemberID = MemberID
        ZoneMemberRow.MemberType = MemberType
        ZoneMemberRow.ZoneID = ZoneID
        ZoneMemberRow.Existing = False
        Try
            filerDS.ZoneMember.AddZoneMemberRow(ZoneMemberRow)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' HBA members give "host:description" and filer ports give "controller:port". The result is
    ''' Nothing for other member types, including plain FCPort, or when the referenced row is gone.
    ''' </summary>
    Public Function GetZoneMemberName(ByVal zmrow As FilerDataSet.ZoneMemberRow) As String
        Dim hbaRow As FilerDataSet.HBARow
        Dim portRow As FilerDataSet.FilerPortRow
        Select Case zmrow.MemberType
            Case SDS_Globals.NodeType.HBA
                hbaRow = filerDS.HBA.FindByHBA_ID(zmrow.MemberID)
                If hbaRow IsNot Nothing Then
                    Return (hbaRow.Hostname + ":" + hbaRow.HBADescription)
                End If
            Case SDS_Globals.NodeType.FCPort_Initiator, SDS_Globals.NodeType.FCPort_Target
                portRow = filerDS.FilerPort.FindByPortID(zmrow.MemberID)
                If portRow IsNot Nothing Then
                    Return (portRow.expController + ":" + portRow.PortName)
                End If
        End Select
        Return (Nothing)

    End Function
    ''' <summary>
    ''' Overwrites ZoneSetID, so a zone belongs to one zone set at a time, and moving it drops the
    ''' earlier one. The zone ID must exist.
    ''' </summary>
    Public Sub AddZoneToZoneSet(ByVal ZoneID As Long, ByVal ZoneSetID As Long)
        Dim ZoneRow As FilerDataSet.ZoneRow

        ZoneRow = filerDS.Zone.FindByZoneID(ZoneID)
        ZoneRow.BeginEdit()
        ZoneRow.ZoneSetID = ZoneSetID
        ZoneRow.EndEdit()
        ZoneRow.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Returns "host - description", or "" when the HBA ID is unknown. MakeConnectedItemName uses
    ''' these full-name builders for its display text.
    ''' </summary>
    Public Function MakeHBAFullName(ByVal HBA_ID As Long) As String
        Dim HbaRow As FilerDataSet.HBARow = filerDS.HBA.FindByHBA_ID(HBA_ID)

        If HbaRow Is Nothing Then Return ("")
        Dim hostname As String = HbaRow.Hostname
        Return (hostname & " - " & HbaRow.HBADescription)
    End Function

    ''' <summary>
    ''' Returns "switchname - Port portname", or "" for an unknown port. The port's switch row must
    ''' exist, because its Name is read without a check.
    ''' </summary>
    Public Function MakeSwitchPortFullName(ByVal PortID As Long) As String
        Dim sfName As String
        Dim SwitchPort As FilerDataSet.FCSwitchPortRow = filerDS.FCSwitchPort.FindByPortID(PortID)

        If SwitchPort Is Nothing Then Return ("")
        sfName = filerDS.FCSwitch.FindBySwitchID(SwitchPort.SwitchID).Name
        Return (sfName & " - Port " & SwitchPort.Name)
    End Function

    ''' <summary>
    ''' Returns "hostname - portname" for a controller port, or "" for an unknown port. The owning
    ''' Filer row must exist.
    ''' </summary>
    Public Function MakeFCPortFullName(ByVal PortID As Long) As String
        Dim Filer As String
        Dim FilerPort As FilerDataSet.FilerPortRow = filerDS.FilerPort.FindByPortID(PortID)

        If FilerPort Is Nothing Then Return ("")
        Filer = filerDS.Filer.FindByFilerID(FilerPort.FilerID).Hostname
        Return (Filer & " - " & FilerPort.PortName)
    End Function

    ''' <summary>
    ''' The ID is a PCI card ID, not a port ID. The result is the hostname of the card's controller
    ''' followed by " - FCVI".
    ''' </summary>
    Public Function MakeFCVIPortFullName(ByVal cardID As Long) As String
        Dim filer As String
        Dim FilerPort As FilerDataSet.PCICardsRow = filerDS.PCICards.FindByCardID(cardID)
        If FilerPort Is Nothing Then Return ("")
        filer = FilerPort.FilerRow.Hostname
        Return (filer & " - FCVI")
    End Function

    ''' <summary>
    ''' Only the stack number appears in the result: stack 3 gives "Stack 3". An unknown stack gives
    ''' "".
    ''' </summary>
    Public Function MakeShelfPortFullName(ByVal stackID As Long) As String
        Dim sn As String
        Dim ds2246 As FilerDataSet.ShelfStackRow = filerDS.ShelfStack.FindByStackID(stackID)

        If ds2246 Is Nothing Then Return ("")
        sn = ds2246.StackNumber
        Return ("Stack " & sn)
    End Function

    ''' <summary>
    ''' Looks the disk model up through the SynergyDataManager singleton. It prefers the drive's
    ''' SDS_VisioString and falls back to SDS_DriveName when that field is null. It returns Nothing
    ''' for an unknown model.
    ''' </summary>
    Public Function GetDiskVisioString(ByVal DiskModel As String) As String
        Dim RetVal As String = Nothing
        Dim dim_Drive As GaldaLor.Synergy.Data.DM.DriveRow = SynergyDataManager.getInstance().getDiskDrive(DiskModel)
        If dim_Drive IsNot Nothing Then
            If dim_Drive.IsSDS_VisioStringNull Then
                RetVal = dim_Drive.SDS_DriveName
            Else
                RetVal = dim_Drive.SDS_VisioString
            End If
        Else
            Return Nothing
        End If
        Return (RetVal)
    End Function

    ''' <summary>
    ''' ID is pasted into the filter text, so it must be numeric text. Zero or several matches raise
    ''' a message box and return Nothing.
    ''' </summary>
    Public Function GetQtreeByQtreeID(ByVal ID As String) As String
        Dim Rows() As FilerDataSet.QtreeRow

        Rows = filerDS.Qtree.Select("QtreeID = " & ID)
        If Rows.Length = 1 Then
            Return (Rows(0).Name)
        Else
            MsgBox("Can't find QtreeID: " & ID & " in Qtree DataTable.")
            Return (Nothing)
        End If
    End Function

    ''' <summary>
    ''' The volume must exist; FindByFlexVolID returns Nothing otherwise and Name is read directly.
    ''' </summary>
    Public Function GetVolumeNamebyID(ByVal VolumeID As Long) As String
        Dim row As FilerDataSet.FlexVolRow
        row = filerDS.FlexVol.FindByFlexVolID(VolumeID)

        Return row.Name
    End Function

    ''' <summary>
    ''' Returns the space, in MB, needed by everything inside a volume. This is the sum of its qtree
    ''' quotas plus the effective size from WAFL.CalculateLUNEffectiveSize of each LUN that no qtree
    ''' quota already holds. FractionalReserve
    ''' is a fraction, for example 1 for 100%. With reservedOnly set, only reserved LUNs are added.
    ''' The total is rounded to Long with CLng.
    ''' </summary>
    Public Function GetVolumeSubContainerSize_MB(ByVal VolumeID As Long, Optional ByVal FractionalReserve As Double = 1, Optional ByVal reservedOnly As Boolean = False) As Long
        Dim TotalReservedSize As Double = 0
        Dim lunReservedSizeMB As Double
        Dim lunfilters As String
        Dim changeRate As Integer
        Dim qtreeRows() As FilerDataSet.QtreeRow
        Dim lunRows() As FilerDataSet.LUNRow
        Dim i As Long

        'vol subcontainer is all qtrees
        qtreeRows = filerDS.Qtree.Select("VolumeID = " & VolumeID)
        If qtreeRows.Length > 0 Then
            For i = 0 To qtreeRows.Length - 1
                TotalReservedSize += WAFL.ConvertSize(qtreeRows(i).Quota, qtreeRows(i).QuotaUnit, "MB")
            Next
        End If

        'vol subcontainer is all luns that belong directly to volume (luns that belong to qtrees are reflected in quota )
        lunfilters = "VolumeID = " & VolumeID
        ' The filter matches every LUN row whose VolumeID is this volume. A LUN inside a qtree with
        ' a quota is skipped below, as the quota holds it; one in a qtree without a quota (0) counts.
        lunRows = filerDS.LUN.Select(lunfilters)

        If lunRows.Length > 0 Then
            changeRate = 0

            Dim AllocatedPct As Integer

            For i = 0 To lunRows.Length - 1
                If lunRows(i).QtreeID >= 0 AndAlso filerDS.Qtree.Select("QtreeID = " & lunRows(i).QtreeID & " AND Quota > 0").Length > 0 Then Continue For

                If Not lunRows(i).IsAllocatedPctNull Then
                    AllocatedPct = lunRows(i).AllocatedPct
                Else
                    ' A null AllocatedPct counts as fully allocated (100).
                    AllocatedPct = 100
                End If
                ' When reservedOnly is False every LUN counts. When it is True, only rows with
                ' Reserved set count.
                If Not reservedOnly Or (reservedOnly And lunRows(i).Reserved) Then
                    If (Not lunRows(i).IsChangeRatePerBackupNull) AndAlso (Not lunRows(i).IsBackupsToRetainNull) AndAlso (lunRows(i).ChangeRatePerBackup >= 0) AndAlso (lunRows(i).BackupsToRetain >= 0) Then
                        ' Backup-based change rate: 5 per backup with 4 backups retained gives 20,
                        ' which is passed below as 0.2. If either field is null or negative,
                        ' SnapForChanges is used instead.
                        changeRate = lunRows(i).ChangeRatePerBackup * lunRows(i).BackupsToRetain
                    Else
                        changeRate = lunRows(i).SnapForChanges
                    End If
                    lunReservedSizeMB = WAFL.CalculateLUNEffectiveSize(lunRows(i).Size, lunRows(i).Unit, lunRows(i).Reserved, FractionalReserve, changeRate / 100, "MB", AllocatedPct)
                    TotalReservedSize += lunReservedSizeMB
                End If
            Next
        End If

        Return (CLng(TotalReservedSize))
    End Function

    Public Sub RecalcVolumeSizes(ByVal volid As Long)
        RecalcVolumeSizes(filerDS.FlexVol.FindByFlexVolID(volid))
    End Sub

    ''' <summary>
    ''' Only volumes with AutoSize set are resized. UsableSpace becomes the content size from
    ''' GetVolumeSubContainerSize_MB, converted to the volume's unit. FractionalReserve is stored as
    ''' a percentage, hence the division by 100. Size is then grown to cover SnapReserve. EndEdit is
    ''' called without AcceptChanges, so the row stays marked as modified.
    ''' </summary>
    Public Sub RecalcVolumeSizes(ByRef fdr As FilerDataSet.FlexVolRow)

        If fdr.AutoSize = True Then
            fdr.BeginEdit()
            fdr.UsableSpace = WAFL.ConvertSize(GetVolumeSubContainerSize_MB(fdr.FlexVolID, fdr.FractionalReserve / 100, False), "MB", fdr.Unit)
            If fdr.UsableSpace = 0 Then
                fdr.Size = 0
            Else
                ' SnapReserve is used as a fraction here. UsableSpace 800 with SnapReserve 0.2
                ' gives Size = ceiling(800 / 0.8) = 1000.
                fdr.Size = Math.Ceiling(fdr.UsableSpace / (1.0 - fdr.SnapReserve))


                Dim incrementalSnapSizeinGB As Integer = 0
                If fdr.Size > 0 And fdr.SnapReserve > 0 Then
                    ' Round the size up to next arbitrary increment of snapshot to easily handle snapreserve growth
                    Select Case fdr.Unit
                        Case "GB"
                            ' Integer division: 1000 GB \ 500 gives 2, so 3 GB (the increment plus
                            ' one) is added, for a Size of 1003. For MB the size is first divided
                            ' down by 1024, and for TB it is multiplied up by 1024, so the step is
                            ' counted in GB. Any other unit leaves the increment at 0, so 1 GB is
                            ' still added.
                            incrementalSnapSizeinGB = fdr.Size \ 500
                        Case "MB"
                            incrementalSnapSizeinGB = fdr.Size \ 1024 \ 500
                        Case "TB"
                            incrementalSnapSizeinGB = (fdr.Size * 1024) \ 500
                    End Select
                    fdr.Size = fdr.Size + WAFL.ConvertSize(incrementalSnapSizeinGB + 1, "GB", fdr.Unit)
                End If
            End If
            fdr.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' Run when a VIF is deleted. Child VIFs are detached by setting ParentVIFID to -1. Interfaces
    ''' of type VifInterface that belonged to the VIF are deleted, and other interfaces are only
    ''' detached. Both Selects run before any change, so the loops work on fixed arrays.
    ''' </summary>
    Public Sub UpdateVIFidOnDelete(ByVal DeletedVIFID As Long)
        Dim VifRows() As FilerDataSet.VIFRow
        Dim VifRow As FilerDataSet.VIFRow
        Dim nicRows() As FilerDataSet.NetworkInterfaceRow
        Dim nicRow As FilerDataSet.NetworkInterfaceRow

        VifRows = filerDS.VIF.Select("ParentVIFID = " & DeletedVIFID)
        nicRows = filerDS.NetworkInterface.Select("vifID = " & DeletedVIFID)

        For Each VifRow In VifRows
            VifRow.ParentVIFID = -1
        Next

        For Each nicRow In nicRows
            If nicRow.InterfaceType = SDS_Globals.NodeType.VifInterface Then
                nicRow.Delete()
            Else
                nicRow.vifID = -1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns -1 for a Nothing or empty hostname, and also when zero or several controllers share
    ''' the name. Many callers pass the result straight into filter text, where -1 matches no rows.
    ''' </summary>
    Public Function GetFilerIDbyHostname(ByVal Hostname As String) As Integer
        Dim Rows() As FilerDataSet.FilerRow

        If Hostname Is Nothing Or Hostname = "" Then Return (-1)

        Rows = filerDS.Filer.Select("Hostname = '" & Hostname & "'")
        If Rows.Length = 1 Then
            Return (Rows(0).FilerID)
        End If


        Return (-1)
    End Function
    ''' <summary>
    ''' Same lookup as GetFilerIDbyHostname, returning the row, or Nothing unless exactly one row
    ''' matches. There is no empty-name shortcut.
    ''' </summary>
    Public Function GetFilerRowbyHostname(ByVal Hostname As String) As FilerDataSet.FilerRow
        Dim Rows() As FilerDataSet.FilerRow

        Rows = filerDS.Filer.Select("Hostname = '" & Hostname & "'")
        If Rows.Length = 1 Then
            Return (Rows(0))
        End If


        Return (Nothing)
    End Function

    ''' <summary>
    ''' On failure a message box is shown and -1 is returned. Implicit conversion turns it into the
    ''' string "-1", which callers such as CreateClusterNamefromClusterID will treat as a hostname.
    ''' </summary>
    Public Function GetHostnamebyFilerID(ByVal ID As String) As String
        Dim Rows() As FilerDataSet.FilerRow

        Rows = filerDS.Filer.Select("FilerID = " & ID)
        If Rows.Length = 1 Then
            Return (Rows(0).Hostname)
        Else
            MsgBox("Can't find QtreeID: " & ID & " in Qtree DataTable.")
            Return (-1)
        End If
    End Function

    ''' <summary>
    ''' The String ID is converted implicitly to the key type by FindByHostID. An unknown ID shows a
    ''' message box and returns Nothing.
    ''' </summary>
    Public Function GetHostnamebyHostID(ByVal ID As String) As String
        Dim dataRow As FilerDataSet.HostRow
        dataRow = filerDS.Host.FindByHostID(ID)
        If dataRow IsNot Nothing Then
            Return dataRow.Hostname
        Else
            MsgBox("Can't find HostID: " & ID & " in Host DataTable.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Succeeds only for exactly one match. The two message boxes tell an unknown hostname apart
    ''' from a duplicated one, and both cases return Nothing.
    ''' </summary>
    Public Function GetHostRowByHostname(ByVal hostname As String) As FilerDataSet.HostRow
        Dim dataRows() As FilerDataSet.HostRow

        dataRows = filerDS.Host.Select("Hostname = '" & hostname & "'")
        If dataRows.Length = 1 Then
            Return dataRows(0)
        End If
        If dataRows.Length = 0 Then
            MsgBox("GetHostRowByHostname(" + hostname + "): No hostname by that name")
        ElseIf dataRows.Length > 1 Then
            MsgBox("GetHostRowByHostname(" + hostname + "): Too many hosts with that name")
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Goes through GetHostRowByHostname, so an unknown or duplicated hostname also shows its
    ''' message box. The result is Nothing when the host has no service account.
    ''' </summary>
    Public Function GetSnapDriveServiceAccountByHost(ByVal hostname As String) As String
        Dim retVal As String = Nothing

        Dim host As FilerDataSet.HostRow = GetHostRowByHostname(hostname)
        If host IsNot Nothing AndAlso (Not host.IsSnapDriveSvcAccountNull) Then
            retVal = host.SnapDriveSvcAccount
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Returns the first non-empty account among the hosts in the cluster group, in the order
    ''' Select returns them. It returns Nothing when none has one.
    ''' </summary>
    Public Function GetSnapDriveServiceAccountByClusterGroup(ByVal ClusterGroup As String) As String
        Dim retVal As String = Nothing
        Dim dataRows() As FilerDataSet.HostRow

        dataRows = filerDS.Host.Select("ClusterGroup = '" & ClusterGroup & "'")
        If dataRows.Length > 0 Then
            For ndx As Long = 0 To dataRows.Length - 1
                If ((Not dataRows(ndx).IsSnapDriveSvcAccountNull()) AndAlso (dataRows(ndx).SnapDriveSvcAccount <> "")) Then
                    Return dataRows(ndx).SnapDriveSvcAccount
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Defaults to VSAN 1 when the item is not connected to exactly one switch port, or when that
    ''' port's VSAN is null.
    ''' </summary>
    Public Function GetVSAN(ByVal ID As Long, ByVal myType As SDS_Globals.NodeType) As Long
        Dim RetVal As Long = 1
        Dim Rows() As FilerDataSet.FCSwitchPortRow

        Rows = filerDS.FCSwitchPort.Select("ConnectedItemType = " & myType & " AND ConnectedItemID = " & ID)
        If Rows.Length = 1 Then
            If Not Rows(0).IsVSANNull Then
                RetVal = Rows(0).VSAN
            End If
        End If

        Return (RetVal)
    End Function

    ''' <summary>
    ''' Builds a zoning alias: "STO_&lt;hostname&gt;_&lt;port&gt;" for controller ports and
    ''' "SRV_&lt;hostname&gt;_&lt;description&gt;" for HBAs. For example, controller "fas1" with
    ''' port "0a" gives "STO_fas1_0a". The HBA branch expects both the HBA and its host to exist.
    ''' Other node types return descriptive text rather than Nothing.
    ''' </summary>
    Public Function CreateSANAlias(ByVal ID As Long, ByVal Type As SDS_Globals.NodeType) As String
        Dim Port As FilerDataSet.FilerPortRow
        Dim Filer As FilerDataSet.FilerRow
        Dim HBA As FilerDataSet.HBARow
        Dim Host As FilerDataSet.HostRow

        Select Case Type
            Case SDS_Globals.NodeType.FCPort, SDS_Globals.NodeType.FCPort_Target
                Port = filerDS.FilerPort.FindByPortID(ID)
                If Not Port Is Nothing Then
                    Filer = filerDS.Filer.FindByFilerID(Port.FilerID)
                Else
                    Return (Nothing)
                End If
                If Not Filer Is Nothing Then
                    Return ("STO_" & Filer.Hostname & "_" & Port.PortName)
                Else
                    Return (Nothing)
                End If

            Case SDS_Globals.NodeType.HBA
                HBA = filerDS.HBA.FindByHBA_ID(ID)
                Host = filerDS.Host.FindByHostID(HBA.HostID)
                Return ("SRV_" & Host.Hostname & "_" & HBA.HBADescription)

            Case Else
                Return ("Unknown NodeType (" & Type & ")")

        End Select
    End Function

    ''' <summary>
    ''' Controller ports return their WWPN, or Nothing when the port is unknown or has no WWPN. HBAs
    ''' return their Address, and the HBA ID must exist.
    ''' </summary>
    Public Function GetSANAddress(ByVal ID As Long, ByVal Type As SDS_Globals.NodeType) As String
        Dim Port As FilerDataSet.FilerPortRow
        Dim HBA As FilerDataSet.HBARow
        Dim Host As FilerDataSet.HostRow

        Select Case Type
            Case SDS_Globals.NodeType.FCPort, SDS_Globals.NodeType.FCPort_Target
                Port = filerDS.FilerPort.FindByPortID(ID)
                If Not Port Is Nothing Then
                    If Not Port.IsWWPNNull Then
                        Return (Port.WWPN)
                    End If
                End If
                Return (Nothing)
            Case SDS_Globals.NodeType.HBA
                HBA = filerDS.HBA.FindByHBA_ID(ID)
                Host = filerDS.Host.FindByHostID(HBA.HostID)
                Return (HBA.Address)
            Case Else
                Return ("Unknown NodeType (" & Type & ")")

        End Select
    End Function

    ''' <summary>
    ''' The controller is resolved by hostname first. An unknown controller becomes -1, which
    ''' matches no aggregate. Failure shows a message box and returns 0 rather than -1.
    ''' </summary>
    Public Function GetAggregateIDByName(ByVal Controller As String, ByVal AggrName As String) As Long
        Dim Rows() As FilerDataSet.AggregateRow

        Dim ControllerID As Long = GetFilerIDbyHostname(Controller)

        Rows = filerDS.Aggregate.Select("Name = '" & AggrName & "' AND FilerID = " & ControllerID)
        If Rows.Length = 1 Then
            Return (Rows(0).AggregateID)
        Else
            MsgBox("Can't find AggregateName: " & AggrName & " in Aggregate table.")
            Return (0)
        End If
    End Function

    ''' <summary>
    ''' Unknown IDs show a message box and return Nothing.
    ''' </summary>
    Public Function GetQtreeNameByID(ByVal QtreeID As Long) As String
        Dim QtreeRow As FilerDataSet.QtreeRow

        QtreeRow = filerDS.Qtree.FindByQtreeID(QtreeID)
        If QtreeRow IsNot Nothing Then
            Return (QtreeRow.Name)
        Else
            MsgBox("Can't find QtreeID: " & QtreeID & " in Qtree table.")
            Return (Nothing)
        End If
    End Function
    ''' <summary>
    ''' A Nothing name returns -1 silently. A name that does not match exactly one qtree in that
    ''' controller and volume shows a message box and returns 0. Callers such as GetLUNIDbyName then
    ''' filter on QtreeID 0.
    ''' </summary>
    Public Function GetQtreeIDByName(ByVal ControllerID As Long, ByVal VolumeID As Long, ByVal QtreeName As String) As Long
        Dim Rows() As FilerDataSet.QtreeRow
        Dim RetVal As Long

        If QtreeName Is Nothing Then Return (-1)

        Rows = filerDS.Qtree.Select("Name = '" & QtreeName & "' AND FilerID = " & ControllerID & " AND VolumeID = " & VolumeID)
        If Rows.Length = 1 Then
            RetVal = Rows(0).QtreeID
        Else
            MsgBox("Can't find QtreeName: " & QtreeName & " in Qtree table.")
            RetVal = 0
        End If

        Return (RetVal)
    End Function

    ''' <summary>
    ''' A controller can be either the primary or the partner of a storage system. Exactly one row
    ''' must match, otherwise a message box is shown and Nothing returned.
    ''' </summary>
    Public Function GetStorageSystemRowByFilerID(ByVal id As Long) As FilerDataSet.StorageSystemRow
        Dim Rows() As FilerDataSet.StorageSystemRow

        Rows = filerDS.StorageSystem.Select("PrimaryFilerID = " & id & " OR PartnerFilerID = " & id)
        If Rows.Length = 1 Then
            Return (Rows(0))
        Else
            MsgBox("Can't find FilerID: " & id & " in StorageSystem table.")
            Return (Nothing)
        End If
    End Function
    ''' <summary>
    ''' The storage system must exist. After the message box in GetStorageSystemRowByFilerID, a
    ''' Nothing row makes the ClusterName access throw.
    ''' </summary>
    Public Function GetClusterNameByFilerID(ByVal id As Long) As String
        Return (GetStorageSystemRowByFilerID(id).ClusterName)
    End Function

    ''' <summary>
    ''' Maps a shelf module slot name to the controller ID stored on the stack. "A" and "B" are
    ''' aliases for "InA" and "InB". OutA reads InBFilerID and OutB reads InAFilerID. An
    ''' unrecognised slot name gives -1. The Long result is returned through a String return type,
    ''' and callers convert it back.
    ''' </summary>
    Public Function GetShelfModuleControllerID(ByVal StackID As Long, ByVal ModuleSlot As String) As String
        Dim retVal As Long = -1
        Dim shelfstack As FilerDataSet.ShelfStackRow

        shelfstack = filerDS.ShelfStack.FindByStackID(StackID)

        Select Case ModuleSlot
            Case "InA", "A"
                retVal = shelfstack.InAFilerID
            Case "InB", "B"
                retVal = shelfstack.InBFilerID
            Case "OutA"
                retVal = shelfstack.InBFilerID
            Case "OutB"
                retVal = shelfstack.InAFilerID
        End Select

        Return (retVal)

    End Function

    ''' <summary>
    ''' The -1 "no controller" value from GetShelfModuleControllerID becomes Nothing. Otherwise the
    ''' controller row must exist for its Hostname.
    ''' </summary>
    Public Function GetShelfModuleController(ByVal StackID As Long, ByVal ModuleSlot As String) As String
        Dim ControllerId As Long = GetShelfModuleControllerID(StackID, ModuleSlot)
        If ControllerId = -1 Then Return (Nothing)

        Return (filerDS.Filer.FindByFilerID(ControllerId).Hostname)

    End Function
    ''' <summary>
    ''' Returns the PCI slot of the controller port cabled to the module, or -1 when the slot name
    ''' is unrecognised.
    ''' </summary>
    Public Function GetShelfModuleControllerSlot(ByVal StackID As Long, ByVal ModuleSlot As String) As Long
        Dim FilerPortId As Long = GetShelfModulePortID(StackID, ModuleSlot)
        If FilerPortId = -1 Then Return (-1)

        Return (filerDS.FilerPort.FindByPortID(FilerPortId).Slot)
    End Function

    ''' <summary>
    ''' Returns the port name for the module's cabled port, or Nothing when the slot name is
    ''' unrecognised.
    ''' </summary>
    Public Function GetShelfModulePort(ByVal StackID As Long, ByVal ModuleSlot As String) As String
        Dim FilerPortId As Long = GetShelfModulePortID(StackID, ModuleSlot)
        If FilerPortId = -1 Then Return (Nothing)

        Return (filerDS.FilerPort.FindByPortID(FilerPortId).PortName)
    End Function

    ''' <summary>
    ''' Each of the four stack slots has its own stored port ID. An unrecognised slot name gives -1.
    ''' The stack must exist, because FindByStackID's result is used unchecked.
    ''' </summary>
    Public Function GetShelfModulePortID(ByVal StackID As Long, ByVal ModuleSlot As String) As String
        Dim RetVal As Long = -1
        Dim shelfstack As FilerDataSet.ShelfStackRow

        shelfstack = filerDS.ShelfStack.FindByStackID(StackID)

        Select Case ModuleSlot
            Case "InA", "A"
                RetVal = shelfstack.InAFilerPortID
            Case "InB", "B"
                RetVal = shelfstack.InBFilerPortID
            Case "OutA"
                RetVal = shelfstack.OutAFilerPortID
            Case "OutB"
                RetVal = shelfstack.OutBFilerPortID
        End Select

        Return (RetVal)
    End Function

    ''' <summary>
    ''' Returns -1 unless exactly one port on the controller has that name.
    ''' </summary>
    Public Function GetPortID(ByVal ControllerID As Long, ByVal PortName As String) As Long
        Dim Rows() As FilerDataSet.FilerPortRow

        Rows = filerDS.FilerPort.Select("FilerID = " & ControllerID & " AND PortName = '" & PortName & "'")
        If Rows.Length = 1 Then
            Return (Rows(0).PortID)
        Else
            Return (-1)
        End If

    End Function


    ''' <summary>
    ''' A message box is shown and Nothing returned unless exactly one storage system has the
    ''' cluster ID.
    ''' </summary>
    Public Function GetStorageSystemRowByClusterID(ByVal id As Long) As FilerDataSet.StorageSystemRow
        Dim Rows() As FilerDataSet.StorageSystemRow

        Rows = filerDS.StorageSystem.Select("ClusterID = " & id)
        If Rows.Length = 1 Then
            Return (Rows(0))
        Else
            MsgBox("Can't find ClusterID: " & id & " in StorageSystem table.")
            Return (Nothing)
        End If
    End Function

    ''' <summary>
    ''' Same pattern as the other row getters: a message box and Nothing for an unknown ID.
    ''' </summary>
    Public Function GetFlexvolRowByFlexVolID(ByVal id As Long) As FilerDataSet.FlexVolRow
        Dim FlexVolRow As FilerDataSet.FlexVolRow

        FlexVolRow = filerDS.FlexVol.FindByFlexVolID(id)
        If FlexVolRow IsNot Nothing Then
            Return FlexVolRow
        Else
            MsgBox("Can't find FlexvolID: " & id & " in Flexvol table.")
            Return (Nothing)
        End If

    End Function

    ''' <summary>
    ''' Same pattern: a message box and Nothing when the qtree ID is unknown.
    ''' </summary>
    Public Function GetQtreeRowByID(ByVal id As Long) As FilerDataSet.QtreeRow
        Dim QtreeRow As FilerDataSet.QtreeRow
        QtreeRow = filerDS.Qtree.FindByQtreeID(id)
        If QtreeRow IsNot Nothing Then
            Return QtreeRow
        Else
            MsgBox("Can't find QtreeID: " & id & " in Qtree table.")
            Return (Nothing)
        End If
    End Function


    ''' <summary>
    ''' Finds the controller's "vfiler0" record, which MakeVfiler0 creates. If it is not found
    ''' exactly once, a message box is shown and the function ends without a Return, so the caller
    ''' receives 0.
    ''' </summary>
    Public Function GetVfiler0ID(ByVal ControllerID As Long) As Long
        Dim multiStoreRow As FilerDataSet.MultiStoreRow
        Dim vfilerRows() As FilerDataSet.MultiStoreRow
        vfilerRows = filerDS.MultiStore.Select("FilerID = " & ControllerID & " AND Name = 'vfiler0'")
        If vfilerRows.Length = 1 Then
            multiStoreRow = vfilerRows(0)
            Return multiStoreRow.vFilerID
        Else
            MsgBox("Can't find vfiler0 on Filer: " & filerDS.Filer.FindByFilerID(ControllerID).Hostname)
        End If
    End Function

    Public Function GetAggregateRowByAggrID(ByVal id As Long) As FilerDataSet.AggregateRow
        Dim row As FilerDataSet.AggregateRow

        row = filerDS.Aggregate.FindByAggregateID(id)
        If row IsNot Nothing Then
            Return (row)
        Else
            MsgBox("Can't find AggregateID: " & id & " in Aggregate table.")
            Return (Nothing)
        End If
    End Function

    ''' <summary>
    ''' Unlike most lookups here, several matches are accepted and the first is returned. No match
    ''' gives -1.
    ''' </summary>
    Public Function GetVolumeIDbyName(ByVal ControllerID As Long, ByVal VolName As String) As Long
        Dim TempVol() As FilerDataSet.FlexVolRow

        TempVol = filerDS.FlexVol.Select("Name = '" & VolName & "' AND FilerID = " & ControllerID)
        If TempVol.Length > 0 Then
            Return (TempVol(0).FlexVolID)
        Else
            Return (-1)
        End If
    End Function
    Public Function GetSwitchNameBySwitchID(ByVal SwitchID As Long) As String
        Dim Row As FilerDataSet.FCSwitchRow

        Row = filerDS.FCSwitch.FindBySwitchID(SwitchID)
        If Row IsNot Nothing Then
            Return (Row.Name)
        Else
            MsgBox("Can't find SwitchID: " & SwitchID & " in FCSwitch table.")
            Return (Nothing)
        End If

    End Function

    ''' <summary>
    ''' A ModuleID of -1, the default from CreateSwitchPort, marks a port not in a module and
    ''' reports slot 1. Otherwise the module row must exist.
    ''' </summary>
    Public Function GetSwitchModuleSlotByPortID(ByVal PortID As Long) As Long
        Dim PortRow As FilerDataSet.FCSwitchPortRow
        Dim ModuleRow As FilerDataSet.FCSwitchModuleRow

        PortRow = filerDS.FCSwitchPort.FindByPortID(PortID)
        If PortRow.ModuleID <> -1 Then
            ModuleRow = filerDS.FCSwitchModule.FindByModuleID(PortRow.ModuleID)

            Return (ModuleRow.Slot)
        Else
            Return (1)
        End If
    End Function

    ''' <summary>
    ''' Finds the switch holding the port that the item is connected to. It returns -1 unless
    ''' exactly one switch port points at that item.
    ''' </summary>
    Public Function GetSwitchIDByConnectedPortID(ByVal PortID As Long, ByVal PortType As SDS_Globals.NodeType) As Long
        Dim Rows() As FilerDataSet.FCSwitchPortRow


        Rows = filerDS.FCSwitchPort.Select("ConnectedItemType = " & PortType & " AND ConnectedItemID = " & PortID)
        If Rows.Length = 1 Then
            Return (Rows(0).SwitchID)
        End If

        Return (-1)

    End Function

    ''' <summary>
    ''' Counts FC ports in Target mode on the controller. GetTargetPortIDList selects the same ports
    ''' with the same filter.
    ''' </summary>
    Public Function GetTargetPortCount(ByVal FilerID As Long) As Long

        Return (filerDS.FilerPort.Select("FilerID = " & FilerID & " AND PortType = 'FC' AND PortMode = 'Target'").Length)
    End Function

    Public Function GetTargetPortIDList(ByVal Filerid As Long) As List(Of Long)
        Dim aRetVal As New List(Of Long)
        Dim aFiler As FilerDataSet.FilerPortRow

        For Each aFiler In filerDS.FilerPort.Select("FilerID = " & Filerid & " AND PortType = 'FC' AND PortMode = 'Target'")
            aRetVal.Add(aFiler.PortID)
        Next

        Return aRetVal
    End Function

    ''' <summary>
    ''' True when any ACL row on the share grants the "Everyone" group "Full Control".
    ''' </summary>
    Public Function FindEveryoneFullControlACL(ByVal ShareID As Long) As Boolean
        Dim Res() As FilerDataSet.ACLRow

        Res = filerDS.ACL.Select("CIFSShareID = " & ShareID & " AND ACLUserGroup = 'Everyone' AND ACLRight = 'Full Control'")
        If Res.Length > 0 Then Return (True)

        Return (False)
    End Function
    ''' <summary>
    ''' Gives "primary" or, for clustered systems whose partner row exists, "primary/partner", for
    ''' example "fas1/fas2". An unknown cluster shows a message box and returns Nothing.
    ''' </summary>
    Public Function CreateClusterNamefromClusterID(ByVal id As Long) As String
        Dim strRetval As String = Nothing

        Dim ss As FilerDataSet.StorageSystemRow = filerDS.StorageSystem.FindByClusterID(id)
        If ss IsNot Nothing Then
            strRetval = GetHostnamebyFilerID(ss.PrimaryFilerID)
            If ss.Clustered Then
                If filerDS.Filer.FindByFilerID(ss.PartnerFilerID) IsNot Nothing Then
                    strRetval = strRetval & "/" & GetHostnamebyFilerID(ss.PartnerFilerID)
                End If
            End If
        Else
            MsgBox("Can't find ClusterID: " & id & " in StorageSystem table.")
        End If
        Return strRetval
    End Function

    ''' <summary>
    ''' True when another aggregate on the same controller already uses the name. An empty
    ''' controller name returns 0, which converts to False. The filter already excludes
    ''' CurrentRecordID, so a matching row is always a different aggregate.
    ''' </summary>
    Public Function CheckForExistingFilerAggrCombo(ByVal Controller As String, ByVal AggrName As String, ByVal CurrentRecordID As Long) As Boolean
        Dim Rows() As FilerDataSet.AggregateRow
        Dim ControllerID As Long = -1

        If Controller = "" Then Return 0
        ControllerID = GetFilerIDbyHostname(Controller)

        Rows = filerDS.Aggregate.Select("FilerID = " & ControllerID & " AND Name = '" & AggrName & "' AND AggregateID <> " & CurrentRecordID)
        If Rows.Length > 0 Then
            If (Rows(0).AggregateID = CurrentRecordID) Then Return False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The volume is resolved by name on the controller. An unknown volume becomes -1 and matches
    ''' no qtree. A match counts as a collision unless its first row is the current record.
    ''' </summary>
    Public Function CheckForExistingFilerVolumeQtreeCombo(ByVal Controller As String, ByVal Volname As String, ByVal QtreeName As String, ByVal currentRecordID As Long) As Boolean
        Dim Rows() As FilerDataSet.QtreeRow
        Dim ControllerID As Long
        Dim VolumeID As Long

        If Controller = "" Or Volname = "" Then Return 0
        ControllerID = GetFilerIDbyHostname(Controller)
        VolumeID = GetVolumeIDbyName(ControllerID, Volname)

        Rows = filerDS.Qtree.Select("FilerID = " & ControllerID & " AND Name = '" & QtreeName & "' AND VolumeID = " & VolumeID)
        If Rows.Length > 0 Then
            If (Rows(0).QtreeID = currentRecordID) Then Return False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' A match counts as a collision unless the first matching LUN is the record being edited. The
    ''' default currentRecordID of -1 means any match counts.
    ''' </summary>
    Public Function CheckForExistingQtreeLUNCombo(ByVal LUNName As String, ByVal DestQtreeID As Long, Optional ByVal currentRecordID As Long = -1) As Boolean
        Dim Rows() As FilerDataSet.LUNRow
        Rows = filerDS.LUN.Select("QtreeID = " & DestQtreeID & " AND Name = '" & LUNName & "'")
        If Rows.Length > 0 Then
            If (Rows(0).LUNID = currentRecordID) Then Return False
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' QtreeID=-1 restricts the check to LUNs placed directly in the volume. LUNs inside qtrees are
    ''' checked by CheckForExistingQtreeLUNCombo.
    ''' </summary>
    Public Function CheckForExistingVolumeLUNCombo(ByVal LUNName As String, ByVal DestVolumeID As Long, Optional ByVal currentRecordID As Long = -1) As Boolean
        Dim Rows() As FilerDataSet.LUNRow
        Rows = filerDS.LUN.Select("VolumeID = " & DestVolumeID & " AND Name = '" & LUNName & "' and QtreeID=-1 AND LUNID<>" & currentRecordID)
        If Rows.Length > 0 Then
            If (Rows(0).LUNID = currentRecordID) Then Return False
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Volume names must be unique per controller. The current record is excused only if it is the
    ''' first match.
    ''' </summary>
    Public Function CheckForExistingFilerVolumeCombo(ByVal Controller As String, ByVal VolName As String, ByVal CurrentRecordID As Long) As Boolean
        Dim Rows() As FilerDataSet.FlexVolRow
        Dim ControllerID As Long = -1

        If Controller = "" Then Return 0
        ControllerID = GetFilerIDbyHostname(Controller)

        Rows = filerDS.FlexVol.Select("FilerID = " & ControllerID & " AND Name = '" & VolName & "'")
        If Rows.Length > 0 Then
            If (Rows(0).FlexVolID = CurrentRecordID) Then Return False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Resolves the hostname and, when found, returns False only if that controller's ClusterID
    ''' equals CurrentRecordID. Otherwise the name counts as taken. An empty name gives False.
    ''' </summary>
    Public Function CheckForExistingFilerName(ByVal Controller As String, ByVal CurrentRecordID As Long) As Boolean
        Dim FilerRow As FilerDataSet.FilerRow
        Dim ControllerID As Long = -1

        If Controller = "" Then Return 0
        ControllerID = GetFilerIDbyHostname(Controller)

        If ControllerID >= 0 Then
            FilerRow = filerDS.Filer.FindByFilerID(ControllerID)
            If FilerRow.ClusterID = CurrentRecordID Then Return False
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only LUN and qtree names under a FlexVolume parent are checked. Every other combination
    ''' falls through without a Return and yields False.
    ''' </summary>
    Public Function CheckForNameCollision(ByVal ParentID As Long, ByVal ParentType As SDS_Globals.NodeType, ByVal NameToCheck As String, ByVal CheckType As SDS_Globals.NodeType, ByVal CurrentRecordID As Long) As Boolean
        Select Case ParentType
            Case SDS_Globals.NodeType.FlexVolume
                Select Case CheckType
                    Case SDS_Globals.NodeType.LUN
                        If filerDS.LUN.Select("Name = '" & NameToCheck & "' AND VolumeID = " & ParentID & " AND LUNID <> " & CurrentRecordID).Length > 0 Then Return True
                    Case SDS_Globals.NodeType.Qtree
                        If filerDS.Qtree.Select("Name = '" & NameToCheck & "' AND VolumeID = " & ParentID & " AND QtreeID <> " & CurrentRecordID).Length > 0 Then Return True
                End Select
        End Select

    End Function

    ''' <summary>
    ''' True when placing the shelf at cabinet and slot would exceed the slot limit or overlap
    ''' another shelf or a controller of the same cluster. Heights in rack units come from
    ''' DiskShelfHelper.GetShelfRU and GetControllerRackUnits. The overlap test itself is done by
    ''' ASPEN_Util.CabinetCollision.
    ''' </summary>
    Public Function CheckForCabinetSlotCollisions2(ByVal clusterid As Long, ByVal cabinet As String, ByVal slot As Long, ByVal diskShelfID As Long) As Boolean
        Dim dsRows() As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.Select("clusterid =" & clusterid)
        Dim dsThisShelf As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.FindByDiskShelfID(diskShelfID)


        Dim maxShelfPerCabinet As Integer = 39 ' 2U, 3U and 4U shelf fit in 42-44U cabinet
        If SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then maxShelfPerCabinet = 40 'shelf can fit at 41-44U, unlike 42-44U
        If dsThisShelf.ShelfModel.Contains("DS2246") Then maxShelfPerCabinet = 40

        ' And binds tighter than Or here. Models containing the first listed string may use one
        ' slot fewer than the limit: with the limit at 39, slot 39 is rejected for them but
        ' accepted for other models.
        If Not dsThisShelf.ShelfModel.Contains("DS4243") And slot > maxShelfPerCabinet Or dsThisShelf.ShelfModel.Contains("DS4243") And slot > maxShelfPerCabinet - 1 Then Return True

        Dim thisShelfSU As Integer = DiskShelfHelper.GetShelfRU(dsThisShelf.ShelfModel)
        For Each diskshelf As FilerDataSet.DiskShelfRow In dsRows
            ' This shelf's own row is skipped, since its stored position is the one being
            ' replaced. Every other shelf is compared.
            If diskshelf.DiskShelfID <> diskShelfID Then
                Dim dsSU As Integer = DiskShelfHelper.GetShelfRU(diskshelf.ShelfModel)
                If ASPEN_Util.CabinetCollision(cabinet, slot, thisShelfSU, diskshelf.Cabinet, diskshelf.CabinetSlot, dsSU) Then Return True
            End If
        Next
        Dim ssRow As FilerDataSet.StorageSystemRow

        ssRow = filerDS.StorageSystem.FindByClusterID(clusterid)
        ' The starting value of 3 is replaced by the primary controller's height from
        ' GetControllerRackUnits. That height is also used for the partner.
        Dim filerSU As Long = 3
        If ssRow IsNot Nothing Then
            Dim filerRow As FilerDataSet.FilerRow = filerDS.Filer.FindByFilerID(ssRow.PrimaryFilerID)
            filerSU = GetControllerRackUnits(filerRow.Model)
            If ASPEN_Util.CabinetCollision(cabinet, slot, thisShelfSU, filerRow.Cabinet, filerRow.CabinetSlot, filerSU) Then Return True
            If ssRow.Clustered Then
                Dim filerRow2 As FilerDataSet.FilerRow = filerDS.Filer.FindByFilerID(ssRow.PartnerFilerID)
                ' The partner controller is only checked when the pair is not a single enclosure.
                ' In a single enclosure the primary's position already covers both controllers.
                If Not ASPEN_Util.isSingleEnclosure(ssRow, "", False) Then
                    If ASPEN_Util.CabinetCollision(cabinet, slot, thisShelfSU, filerRow2.Cabinet, filerRow2.CabinetSlot, filerSU) Then Return True
                End If

            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Looks the model up through the SynergyDataManager singleton and delegates to the row-based
    ''' overload. An unknown model name is not handled here.
    ''' </summary>
    Public Function GetControllerRackUnits(ByVal ModelName As String) As Long

        Dim model As GaldaLor.Synergy.Data.DM.PlatformModelRow = SynergyDataManager.getInstance().getGaldaLorPlatform(ModelName)
        Return GetControllerRackUnits(model)
    End Function

    ''' <summary>
    ''' Non-clustered models use their full RackUnits. Clustered models in a single enclosure also
    ''' report the full enclosure. Otherwise each controller gets half: 6 gives 3, and 3 gives 1.5,
    ''' which the Long return rounds to even, 2. IsClustered is compared with the exact text "yes".
    ''' </summary>
    Public Function GetControllerRackUnits(ByVal model As GaldaLor.Synergy.Data.DM.PlatformModelRow) As Long

        If model.IsClustered = "yes" Then
            If model.IsClustered = "yes" AndAlso ASPEN_Util.isSingleEnclosure(Nothing, model.Name, IIf(model.IsClustered = "yes", True, False)) Then
                Return model.RackUnits
            ElseIf model.IsClustered = "yes" AndAlso Not ASPEN_Util.isSingleEnclosure(Nothing, model.Name, IIf(model.IsClustered = "yes", True, False)) Then
                Return model.RackUnits / 2
            End If
        Else
            Return model.RackUnits
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing unless exactly one shelf in the stack has that shelf ID.
    ''' </summary>
    Public Function FindDiskShelfByStackAndShelfID(ByVal StackID As Long, ByVal ShelfID As Long) As FilerDataSet.DiskShelfRow
        Dim rows() As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.Select("StackID= " & StackID & " And ShelfID = " & ShelfID)
        If rows.Length = 1 Then
            Return rows(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Rows are sorted by StackNumber, so the last one holds the highest number, and the result is
    ''' that number plus 1. Gaps are never reused. A cluster with no stacks starts at 1.
    ''' </summary>
    Public Function getNextStackNumberInCluster(ByVal ClusterID As Long) As Integer
        Dim aRows() As FilerDataSet.ShelfStackRow = filerDS.ShelfStack.Select("ClusterID=" & ClusterID, "StackNumber")
        If aRows.Length > 0 Then
            Return (aRows(aRows.Length - 1).StackNumber + 1)
        Else
            Return (1)
        End If
    End Function
    ''' <summary>
    ''' Adds up, in MB, the space that SpaceCalculator reports as guaranteed for each volume in the
    ''' aggregate. The aggregate ID must exist.
    ''' </summary>
    Public Function GetAggrUsedSpace_MB(ByVal AggrID As Long) As Long
        Dim aggrRow As FilerDataSet.AggregateRow = filerDS.Aggregate.FindByAggregateID(AggrID)
        Dim volumeRow As FilerDataSet.FlexVolRow
        Dim spcCalculator As New SpaceCalculator(filerDS)
        Dim totalGuarantee As Long
        For Each volumeRow In aggrRow.GetFlexVolRows
            totalGuarantee += spcCalculator.GetFlexvolGuaranteedSpace(volumeRow, "MB")
        Next
        Return totalGuarantee
    End Function

    ''' <summary>
    ''' Returns the highest cabinet number the storage system needs. It never returns less than 1 or
    ''' less than any cabinet a controller is already assigned to. The storage system and its
    ''' primary controller must exist.
    ''' </summary>
    Public Function GetMaxCabinetCount_V2(ByVal ssid As Long) As Long

        Dim maxCabinet As Long = 1
        Dim numCabinet As Long = 0
        Dim ssRow As FilerDataSet.StorageSystemRow = filerDS.StorageSystem.FindByClusterID(ssid)
        Dim filerRow As FilerDataSet.FilerRow = filerDS.Filer.FindByFilerID(ssRow.PrimaryFilerID)

        If SDS_Globals.Feature_Advanced = False Then


            Dim diskShelfCount = filerDS.DiskShelf.Select("clusterID = " & ssid).Length()
            Dim numFilers = GetControllerRackUnits(filerRow.Model)
            If filerRow.Cabinet > maxCabinet Then maxCabinet = filerRow.Cabinet

            If ssRow.Clustered = True Then
                filerRow = filerDS.Filer.FindByFilerID(ssRow.PartnerFilerID)
                If filerRow.Cabinet > maxCabinet Then maxCabinet = filerRow.Cabinet
                numFilers = numFilers * 2 'for normal cluster.metrocluster which has 2 columes of controller rather than 1 column
            End If
            ' This branch is the estimate used without advanced features. With 10 shelves and 6
            ' controller units (3 each, doubled for a cluster), (30 + 6) / 42 + 1 = 1.857, which
            ' CLng rounds to 2 cabinets.
            numCabinet = CLng(((3 * diskShelfCount) + numFilers) / 42 + 1)
            If numCabinet > maxCabinet Then maxCabinet = numCabinet
        Else
            If filerRow.Cabinet > maxCabinet Then maxCabinet = filerRow.Cabinet

            numCabinet = GetMaxCabinetByShelves_V2(ssRow.PrimaryFilerID)
            If numCabinet > maxCabinet Then maxCabinet = numCabinet

            ' Metrocluster flags override a single enclosure, so both controllers' cabinets are
            ' considered. In the advanced branch, shelf cabinets come from
            ' GetMaxCabinetByShelves_V2 rather than from a count.
            Dim onSameCabinet As Boolean = ASPEN_Util.isSingleEnclosure(ssRow, "", False)
            If ((Not filerRow.StorageSystemRow.IsFabricMetroClusterNull) AndAlso filerRow.StorageSystemRow.FabricMetroCluster) Then
                onSameCabinet = False
            ElseIf ((Not filerRow.StorageSystemRow.IsStrechMetroClusterNull) AndAlso filerRow.StorageSystemRow.StrechMetroCluster) Then
                onSameCabinet = False

            End If
            If ssRow.Clustered And (Not onSameCabinet) Then 'not support stretch metrocluster on Aspen yet

                filerRow = filerDS.Filer.FindByFilerID(ssRow.PartnerFilerID)
                numCabinet = 0
                If filerRow.Cabinet > maxCabinet Then maxCabinet = filerRow.Cabinet
                numCabinet = GetMaxCabinetByShelves_V2(ssRow.PrimaryFilerID)
                If numCabinet > maxCabinet Then maxCabinet = numCabinet

            End If
        End If
        Return (maxCabinet)
    End Function


    ''' <summary>
    ''' Uses the controller's cluster to find every shelf stack, then returns the highest Cabinet
    ''' value among the shelves in them. It returns 0 when there are no shelves.
    ''' </summary>
    Private Function GetMaxCabinetByShelves_V2(ControllerID As Long) As Long
        Dim maxCabinet As Long = 0
        Dim clusterid As Long = filerDS.Filer.FindByFilerID(ControllerID).ClusterID
        Dim shelfStackRows() As FilerDataSet.ShelfStackRow = filerDS.ShelfStack.Select("ClusterID = " & clusterid)
        Dim diskShelf As FilerDataSet.DiskShelfRow
        Dim shelfStack As FilerDataSet.ShelfStackRow

        For Each shelfStack In shelfStackRows
            For Each diskShelf In filerDS.DiskShelf.Select("StackID = " & shelfStack.StackID)
                If diskShelf.Cabinet > maxCabinet Then maxCabinet = diskShelf.Cabinet
            Next
        Next

        Return (maxCabinet)
    End Function

    ''' <summary>
    ''' Finds the "default-ipspace" record that MakeDefaultIPSpace creates. Otherwise a message box
    ''' is shown and the function ends without a Return, giving 0.
    ''' </summary>
    Public Function GetDefaultIPSpaceID(ControllerID As Long) As Long
        Dim dataRows() As FilerDataSet.IPSpaceRow
        Dim ipSpaceRow As FilerDataSet.IPSpaceRow
        dataRows = filerDS.IPSpace.Select("FilerID = " & ControllerID & " AND Name = 'default-ipspace'")
        If dataRows.Length = 1 Then
            ipSpaceRow = dataRows(0)
            Return ipSpaceRow.IPSpaceID
        Else
            MsgBox("Can't find default-ipspace on Filer: " & filerDS.Filer.FindByFilerID(ControllerID).Hostname)
        End If

    End Function

    ''' <summary>
    ''' Get-or-create: returns the existing row for the controller and disk model, or adds one with
    ''' zero allocated and assigned disks. The new row is not accepted, so it stays in the Added
    ''' state.
    ''' </summary>
    Public Function AddDiskAllocationRow(ByVal DiskModel As String, ByVal ControllerID As Long) As FilerDataSet.DiskAllocationRow
        Dim Rows() As FilerDataSet.DiskAllocationRow
        Dim RetVal As FilerDataSet.DiskAllocationRow = Nothing

        Rows = filerDS.DiskAllocation.Select("FilerID = " & ControllerID & " AND DiskType = '" & DiskModel & "'")
        If Rows.Length = 0 Then
            RetVal = filerDS.DiskAllocation.NewDiskAllocationRow
            RetVal.FilerID = ControllerID
            RetVal.DiskType = DiskModel
            RetVal.DisksAllocated = 0
            RetVal.DisksAssigned = 0
            filerDS.DiskAllocation.AddDiskAllocationRow(RetVal)
        Else
            RetVal = Rows(0)
        End If

        Return (RetVal)
    End Function

    ''' <summary>
    ''' The InternalDiskCount onboard disks of DiskModel leave the cluster: its controllers keep
    ''' assigned, the primary first, at most the disks of that model its shelves still hold, and a
    ''' row left with nothing allocated or assigned goes.
    ''' </summary>
    Public Sub AdjustDiskAllocationForInternalDisk(ByVal DiskModel As String, ByVal clusterID As Long, ByVal InternalDiskCount As Long)
        Dim ssRow As FilerDataSet.StorageSystemRow = filerDS.StorageSystem.FindByClusterID(clusterID)
        Dim remaining As Long = 0
        For Each shelf As FilerDataSet.DiskShelfRow In ssRow.GetDiskShelfRows()
            If shelf.DiskType = DiskModel Then remaining += shelf.Disks
        Next
        For Each filer As FilerDataSet.FilerRow In ssRow.GetFilerRows()
            For Each alloc As FilerDataSet.DiskAllocationRow In filer.GetDiskAllocationRows()
                If alloc.DiskType <> DiskModel Then Continue For
                alloc.DisksAssigned = CInt(Math.Min(alloc.DisksAssigned, remaining))
                remaining -= alloc.DisksAssigned
                If alloc.DisksAssigned = 0 AndAlso alloc.DisksAllocated = 0 Then alloc.Delete()
            Next
        Next
        filerDS.DiskAllocation.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Acts only when the cluster still has shelves with this disk type. It then deletes that
    ''' type's allocation rows on the primary controller and, if present, the partner. AcceptChanges
    ''' turns the deletions into final removals from the table.
    ''' </summary>
    Public Sub RemoveDiskAllocationRow(ByVal DiskModel As String, ByVal clusterID As Long)
        Dim ControllerID1 As Long
        Dim ControllerID2 As Long
        Dim Rows() As FilerDataSet.DiskAllocationRow
        Dim row As FilerDataSet.DiskAllocationRow
        With filerDS.DiskShelf.Select("Clusterid=" & clusterID & " And DiskType ='" & DiskModel & "'")
            If .Length > 0 Then
                Dim ssRow As FilerDataSet.StorageSystemRow
                ssRow = filerDS.StorageSystem.FindByClusterID(clusterID)
                ControllerID1 = ssRow.PrimaryFilerID
                ControllerID2 = -1
                If Not ssRow.IsPartnerFilerIDNull Then
                    ControllerID2 = ssRow.PartnerFilerID
                End If
                Rows = filerDS.DiskAllocation.Select("FilerID = " & ControllerID1 & " AND DiskType = '" & DiskModel & "'")
                If Rows.Length > 0 Then
                    For Each row In Rows
                        row.Delete()
                    Next
                End If
                If ControllerID2 > -1 Then
                    Rows = filerDS.DiskAllocation.Select("FilerID = " & ControllerID2 & " AND DiskType = '" & DiskModel & "'")
                    If Rows.Length > 0 Then
                        For Each row In Rows
                            row.Delete()
                        Next
                    End If
                End If
                filerDS.DiskAllocation.AcceptChanges()
            End If
        End With

        Return
    End Sub


    ''' <summary>
    ''' Refreshes DisksAllocated for each disk type the controller already has an allocation row
    ''' for, using GetDisksAllocated. It does not create rows for new types.
    ''' </summary>
    Public Sub UpdateDiskAllocations(ByVal ControllerID As Long)
        Dim Rows() As FilerDataSet.DiskAllocationRow
        Dim row As FilerDataSet.DiskAllocationRow

        Rows = filerDS.DiskAllocation.Select("FilerID = " & ControllerID)
        For Each row In Rows
            row.DisksAllocated = GetDisksAllocated(ControllerID, row.DiskType)
        Next
        filerDS.DiskAllocation.AcceptChanges()
    End Sub


    ''' <summary>
    ''' A ModuleID of -1 marks a port not in a module; GetSwitchModuleSlotByPortID reports such
    ''' ports as slot 1.
    ''' </summary>
    Public Sub CreateSwitchPort(ByVal PortName As String, ByVal SwitchId As Long, Optional ByVal ModuleID As Long = -1, Optional ByVal PortSpeed As SDS_Globals.FCPortSpeed = SDS_Globals.FCPortSpeed.Auto, Optional ByVal PortType As SDS_Globals.FCPortType = SDS_Globals.FCPortType.Auto)
        Dim PortRow As FilerDataSet.FCSwitchPortRow

        PortRow = filerDS.FCSwitchPort.NewFCSwitchPortRow
        PortRow.Name = PortName
        PortRow.SwitchID = SwitchId
        PortRow.ModuleID = ModuleID
        PortRow.Speed = PortSpeed
        PortRow.PortType = PortType
        filerDS.FCSwitchPort.AddFCSwitchPortRow(PortRow)
    End Sub

    ''' <summary>
    ''' Counts disks of one type across every RAID group of every aggregate on the controller. The
    ''' type is matched against the DiskSize column. SyncMirrored aggregates count twice: two groups
    ''' of 14 matching disks give 28, or 56 when mirrored.
    ''' </summary>
    Public Function GetDisksAllocated(ByVal ControllerID As Long, ByVal DiskType As String) As Long
        Dim Rows() As FilerDataSet.AggregateRow
        Dim Row As FilerDataSet.AggregateRow
        Dim RAIDGroupRow As FilerDataSet.RaidGroupRow
        Dim rgdisksRow As FilerDataSet.RaidGroupDisksRow

        Dim DisksAllocated As Long = 0
        Dim RAIDGroupAllocated As Integer = 0

        Rows = filerDS.Aggregate.Select("FilerID = " & ControllerID)
        For Each Row In Rows
            RAIDGroupAllocated = 0
            For Each RAIDGroupRow In Row.GetRaidGroupRows
                For Each rgdisksRow In RAIDGroupRow.GetRaidGroupDisksRows
                    If rgdisksRow.DiskSize = DiskType Then
                        RAIDGroupAllocated = RAIDGroupAllocated + rgdisksRow.Disks
                    End If
                Next
            Next
            If Row.SyncMirrored Then
                RAIDGroupAllocated *= 2
            End If
            DisksAllocated += RAIDGroupAllocated
        Next

        Return (DisksAllocated)
    End Function

    ''' <summary>
    ''' Uses the first SnapMirror row with this volume as destination. sourceVol is assigned only
    ''' when True is returned, through GetVolumeNamebyID.
    ''' </summary>
    Public Function isVolumeSnapMirrored(ByVal volumeID As Integer, ByRef sourceVol As String) As Boolean
        Dim dataRows() As FilerDataSet.SnapMirrorRow
        dataRows = filerDS.SnapMirror.Select("DestVolumeID=" & volumeID)
        If dataRows.Length > 0 AndAlso (Not dataRows(0).IsSrcVolumeIDNull) Then
            sourceVol = GetVolumeNamebyID(dataRows(0).SrcVolumeID)
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Returns -1 unless exactly one iGroup on the controller has the name.
    ''' </summary>
    Public Function GetiGroupIDbyName(ByVal FilerID As Long, ByVal iGroupName As String) As Long
        Dim Rows() As FilerDataSet.iGroupRow
        Dim RetVal As Long = -1

        Rows = filerDS.iGroup.Select("Name = '" & iGroupName & "' AND FilerID = " & FilerID)
        If Rows.Length = 1 Then
            Return (Rows(0).iGroupID)
        End If
        Return (-1)
    End Function

    ''' <summary>
    ''' Returns -1 unless exactly one host has the name.
    ''' </summary>
    Public Function GetHostIDbyName(ByVal Hostname As String) As Long
        Dim Rows() As FilerDataSet.HostRow
        Dim RetVal As Long = -1

        Rows = filerDS.Host.Select("Hostname = '" & Hostname & "'")
        If Rows.Length = 1 Then
            RetVal = Rows(0).HostID
        End If

        Return (RetVal)
    End Function

    ''' <summary>
    ''' Parses a LUN path and delegates to GetLUNIDbyName. "/vol/v1/q1/lun0" gives volume v1, qtree
    ''' q1 and LUN lun0; "/vol/v1/lun0" gives volume v1 and LUN lun0. The qtree pattern is tried
    ''' first because the volume pattern would also match a three-part path. Names outside the
    ''' letter, digit, underscore and dot classes do not match, and unmatched paths give -1.
    ''' </summary>
    Public Function GetLUNIDbyPath(ByVal FilerID As Long, ByVal LUNPath As String) As Long
        Dim RetVal As Long = -1
        Dim LUNName As String
        Dim volRe As New System.Text.RegularExpressions.Regex("/vol/([a-zA-Z0-9_]+)/([a-zA-Z0-9_\.]+)")
        Dim qtreeRe As New System.Text.RegularExpressions.Regex("/vol/([a-zA-Z0-9_]+)/([a-zA-Z0-9_\.]+)/([a-zA-Z0-9_\.]+)")
        Dim volName As String = Nothing
        Dim qtreeName As String = Nothing
        LUNName = Nothing

        If qtreeRe.IsMatch(LUNPath) Then
            volName = qtreeRe.Match(LUNPath).Groups(1).ToString
            qtreeName = qtreeRe.Match(LUNPath).Groups(2).ToString
            LUNName = qtreeRe.Match(LUNPath).Groups(3).ToString
            RetVal = GetLUNIDbyName(FilerID, LUNName, volName, qtreeName)
        Else
            If volRe.IsMatch(LUNPath) Then
                volName = volRe.Match(LUNPath).Groups(1).ToString
                LUNName = volRe.Match(LUNPath).Groups(2).ToString
                RetVal = GetLUNIDbyName(FilerID, LUNName, volName)
            End If
        End If

        Return (RetVal)
    End Function


    ''' <summary>
    ''' A negative QtreeID drops the qtree condition, so the LUN is matched anywhere in the volume.
    ''' A qtree name that cannot be found comes back as 0 from GetQtreeIDByName, and the filter then
    ''' uses QtreeID = 0. Empty LUN or volume names give -1.
    ''' </summary>
    Public Function GetLUNIDbyName(ByVal Filerid As Long, ByVal LUNName As String, ByVal VolumeName As String, Optional ByVal QtreeName As String = Nothing) As Long
        Dim Rows() As FilerDataSet.LUNRow
        Dim RetVal As Long = -1
        Dim VolID As Long
        Dim QtreeID As Long = -1

        VolID = GetVolumeIDbyName(Filerid, VolumeName)

        If LUNName = "" Then Return (-1)
        If VolumeName = "" Then Return (-1)
        If QtreeName IsNot Nothing Then
            QtreeID = GetQtreeIDByName(Filerid, VolID, QtreeName)
        End If

        Rows = filerDS.LUN.Select("FilerID = " & Filerid & " AND VolumeID = " & VolID & " AND Name = '" & LUNName & IIf(QtreeID < 0, "'", "' AND QtreeID = " & QtreeID))
        If Rows.Length = 1 Then
            Return (Rows(0).LUNID)
        End If

        Return (-1)

    End Function

    ''' <summary>
    ''' The host is resolved by name first; an unknown host gives -1, which matches no HBA. The
    ''' result is -1 unless exactly one HBA row matches the description and host.
    ''' </summary>
    Public Function GetHBAIDbyName(ByVal Hostname As String, ByVal HBA_Name As String) As Long
        Dim Rows() As FilerDataSet.HBARow
        Dim RetVal As Long = -1
        Dim HostID As Long

        HostID = GetHostIDbyName(Hostname)
        Rows = filerDS.HBA.Select("HBADescription = '" & HBA_Name & "' AND HostID=" & HostID)
        If Rows.Length = 1 Then
            RetVal = Rows(0).HBA_ID
        End If
        Return (RetVal)
    End Function

    ''' <summary>
    ''' The port must exist, since Used is read from the found row directly.
    ''' </summary>
    Public Function isPortused(ByVal portid As Integer)
        Dim fpRow As FilerDataSet.FilerPortRow

        fpRow = filerDS.FilerPort.FindByPortID(portid)

        If fpRow.Used Then
            Return (True)
        End If

        Return (False)

    End Function

    ''' <summary>
    ''' Returns the lowest unused shelf ID in 1..maxShelfID, or -1 when the stack is full. The rows
    ''' are sorted by ShelfID, so the first position whose ID differs from its index is a gap: IDs
    ''' 1, 2, 4 give 3, and IDs 1, 2, 3 give 4. This relies on IDs being unique and at least 1.
    ''' </summary>
    Public Function getNextShelfNumber(ByVal stackid As Integer, ByVal maxShelfID As Integer)
        Dim dsRows() As FilerDataSet.DiskShelfRow

        dsRows = filerDS.DiskShelf.Select("stackid=" & stackid, "ShelfID")
        If dsRows.Length = 0 Then
            Return (1)
        ElseIf dsRows.Length = maxShelfID Then
            Return (-1)
        End If

        Dim i As Integer

        For i = 1 To maxShelfID
            If (dsRows.Length >= i) AndAlso (dsRows(i - 1).ShelfID <> i) Then
                Return i
            ElseIf dsRows.Length < i Then
                Return i
            End If
        Next

        Return (-1)
    End Function

    ''' <summary>
    ''' Sorting is not needed for this check; only the row count matters.
    ''' </summary>
    Public Function isShelfStackEmpty(ByVal stackid As Integer)
        Dim dsRows() As FilerDataSet.DiskShelfRow

        dsRows = filerDS.DiskShelf.Select("stackid=" & stackid, "ShelfID")
        If dsRows.Length = 0 Then
            Return (True)
        Else
            Return (False)
        End If

    End Function

    ''' <summary>
    ''' True when any volume on the aggregate's controller has the "root" preset or is named "vol0".
    ''' An unknown aggregate also returns True.
    ''' </summary>
    Public Function ControllerHasRootVolume(ByVal AggrID As Long) As Boolean
        Dim volRow As FilerDataSet.FlexVolRow

        Dim aggrRow As FilerDataSet.AggregateRow
        aggrRow = filerDS.Aggregate.FindByAggregateID(AggrID)

        ' We return true because the caller will be confused if we return something else
        If aggrRow Is Nothing Then Return True

        For Each volRow In filerDS.FlexVol.Select("FilerID = " & aggrRow.FilerID)
            If volRow.VolumePreset = "root" Then Return True
            If volRow.Name = "vol0" Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' The port must exist. AcceptChanges commits the flag at once, so it is not left as a pending
    ''' change.
    ''' </summary>
    Public Sub setFilerPortStatus(ByVal portid As Integer, ByVal isUsed As Boolean)
        Dim fpRow As FilerDataSet.FilerPortRow

        fpRow = filerDS.FilerPort.FindByPortID(portid)
        fpRow.Used = isUsed
        fpRow.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Sums WAFL.CalculateRAWGBSize over every shelf in the cluster. The onboard disks stored on
    ''' the storage system row are added only when both onboard fields are set and the count is
    ''' positive. The storage system must exist.
    ''' </summary>
    Public Function getClusterRAWSpace_GB(ByVal clusterid As Integer) As Long

        Dim clusterRawSpace As Long = 0
        Dim ssRow As FilerDataSet.StorageSystemRow
        ssRow = filerDS.StorageSystem.FindByClusterID(clusterid)

        Dim dsRows() As FilerDataSet.DiskShelfRow
        Dim dsRow As FilerDataSet.DiskShelfRow
        dsRows = filerDS.DiskShelf.Select("clusterid = " & clusterid)
        For Each dsRow In dsRows
            clusterRawSpace += WAFL.CalculateRAWGBSize(dsRow.Disks, dsRow.DiskType, filerDS)
        Next
        If (Not ssRow.IsFAS2000OnboardDiskTypeNull) AndAlso (Not ssRow.IsFAS2000DiskCountNull) AndAlso (ssRow.FAS2000DiskCount > 0) AndAlso (ssRow.FAS2000OnboardDiskType <> "") Then
            clusterRawSpace += WAFL.CalculateRAWGBSize(ssRow.FAS2000DiskCount, ssRow.FAS2000OnboardDiskType, filerDS)
        End If

        Return (clusterRawSpace)
    End Function

    ''' <summary>
    ''' The "#.###" format shows up to three decimals and drops trailing zeros, so 1.5 shows as "1.5
    ''' TiB". A zero value formats as an empty number before " TiB".
    ''' </summary>
    Public Function getClusterRAWSpaceInFormattedStr_TB(ByVal clusterid As Integer) As String
        Dim clusterRawSpace As Long = getClusterRAWSpace_GB(clusterid)
        ' Convert GB to TB with 3 decimal digit
        Return String.Format("{0:#.###} TiB", WAFL.ConvertSize(clusterRawSpace, "GB", "TB"))
    End Function

    ''' <summary>
    ''' The lowest ID starts at 98, so any shelf ID below that replaces it. A shelf is first when
    ''' its ID is less than or equal to the lowest ID in its stack. The shelf must exist.
    ''' </summary>
    Public Function isShelfFirstInStack(ByVal ShelfID As Long) As Boolean
        Dim retVal As Boolean = False
        Dim lowestID As Long
        Dim ds As FilerDataSet.DiskShelfRow
        ds = filerDS.DiskShelf.FindByDiskShelfID(ShelfID)

        lowestID = 98

        Dim DiskShelfRow As FilerDataSet.DiskShelfRow
        For Each DiskShelfRow In filerDS.DiskShelf.Select("StackID = " & ds.StackID)
            If DiskShelfRow.ShelfID < lowestID Then lowestID = DiskShelfRow.ShelfID
        Next

        If (ds.ShelfID <= lowestID) Then
            Return (True)
        End If

        Return (False)

    End Function

    ''' <summary>
    ''' A shelf is last when its ID is at least the highest ID in its stack; a stack with one shelf
    ''' makes it both first and last. The shelf must exist.
    ''' </summary>
    Public Function isShelfLastInStack(ByVal ShelfID As Long) As Boolean
        Dim retVal As Boolean = False
        Dim highestID As Long = 0

        Dim ds As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.FindByDiskShelfID(ShelfID)
        Dim DiskShelfRow As FilerDataSet.DiskShelfRow
        For Each DiskShelfRow In filerDS.DiskShelf.Select("StackID = " & ds.StackID)
            If DiskShelfRow.ShelfID > highestID Then highestID = DiskShelfRow.ShelfID
        Next

        If (ds.ShelfID >= highestID) Then
            Return (True)
        End If

        Return (False)

    End Function

    ''' <summary>
    ''' Removes a stack's controller-port cabling. Each cleared port is marked unused on the
    ''' controller, except in fabric metrocluster systems, where the port flags are left as they
    ''' are. With outPortOnly, the In ports and their controller IDs stay assigned. AcceptChanges
    ''' commits every pending change in the ShelfStack table, not only this row.
    ''' </summary>
    Public Sub unMapShelfStack(ByVal stackid As Integer, Optional outPortOnly As Boolean = False)
        Dim ssRow As FilerDataSet.ShelfStackRow
        Dim isFabricMetroCluster As Boolean

        ssRow = filerDS.ShelfStack.FindByStackID(stackid)

        If ssRow Is Nothing Then Return

        isFabricMetroCluster = False
        If (Not ssRow.StorageSystemRow.IsFabricMetroClusterNull) AndAlso ssRow.StorageSystemRow.FabricMetroCluster Then
            isFabricMetroCluster = True
        End If

        If ssRow IsNot Nothing Then
            If Not outPortOnly Then
                If ssRow.InAFilerPortID >= 0 Then
                    If Not isFabricMetroCluster Then setFilerPortStatus(ssRow.InAFilerPortID, False)
                    ssRow.InAFilerPortID = -1
                    ssRow.InAFilerID = -1
                End If
                If ssRow.InBFilerPortID >= 0 Then
                    If Not isFabricMetroCluster Then setFilerPortStatus(ssRow.InBFilerPortID, False)
                    ssRow.InBFilerPortID = -1
                    ssRow.InBFilerID = -1
                End If
            End If
            If ssRow.OutAFilerPortID >= 0 Then
                If Not isFabricMetroCluster Then setFilerPortStatus(ssRow.OutAFilerPortID, False)
                ssRow.OutAFilerPortID = -1
            End If
            If ssRow.OutBFilerPortID >= 0 Then
                If Not isFabricMetroCluster Then setFilerPortStatus(ssRow.OutBFilerPortID, False)
                ssRow.OutBFilerPortID = -1
            End If
        End If

        filerDS.ShelfStack.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Only hosts whose OS text contains "Windows" get a value. A null SnapDrive field gives a
    ''' fixed default string; other hosts give Nothing.
    ''' </summary>
    Public Function GetSnapDriveVersionByHost(ByVal hostname As String) As String
        Dim retVal As String = Nothing
        Dim host As FilerDataSet.HostRow = GetHostRowByHostname(hostname)
        If host IsNot Nothing Then
            If (Not host.IsOSNull) AndAlso host.OS.Contains("Windows") Then
                If host.IsSnapDriveNull Then
                    Return "SnapDrive for Windows 5"
                Else
                    Return host.SnapDrive
                End If
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Disconnects a switch port by setting the ID to -1 and the type to 999. For an FCVI
    ''' connection, the connected ID is also looked up as a switch port, and that port is cleared
    ''' the same way when found. The port must exist.
    ''' </summary>
    Public Sub ClearFCSwitchPortConnection(ByVal portid As Long)
        Dim PortRow As FilerDataSet.FCSwitchPortRow

        PortRow = filerDS.FCSwitchPort.FindByPortID(portid)
        If PortRow.ConnectedItemType = SDS_Globals.NodeType.FCVIPort Then
            Dim cardRow As FilerDataSet.FCSwitchPortRow
            cardRow = filerDS.FCSwitchPort.FindByPortID(PortRow.ConnectedItemID)
            If cardRow IsNot Nothing Then
                cardRow.BeginEdit()
                cardRow.ConnectedItemID = -1
                cardRow.ConnectedItemType = 999
                cardRow.EndEdit()
                cardRow.AcceptChanges()
            End If
        End If

        PortRow.BeginEdit()
        PortRow.ConnectedItemID = -1
        PortRow.ConnectedItemType = 999
        PortRow.EndEdit()
        PortRow.AcceptChanges()


    End Sub

    ''' <summary>
    ''' Copies a storage container and everything beneath it under parent pid. Aggregates copy their
    ''' volumes, volumes copy their qtrees and direct LUNs, and qtrees copy their LUNs. ntype is the
    ''' parent's NodeType (Aggregate, FlexVol or Qtree) for createUniqueContainerName. For LUNs it
    ''' also picks between volume and qtree placement. newTBdict holds the column values that
    ''' cloneStorageContainerRow overrides on the copy.
    ''' </summary>
    Public Sub CloneStorageContainer(ByVal srow As DataRow, ByVal ntype As Integer, ByVal pid As Long)
        Dim swCloneContainer As New Stopwatch
        swCloneContainer.Start()
        Dim tb As DataTable
        Dim newName As Object
        Dim newTBdict As Dictionary(Of String, Object)
        newName = createUniqueContainerName(srow, ntype, pid)
        newTBdict = New Dictionary(Of String, Object)
        ' ExistingObject is False on every clone, so the copy is treated as a new design object
        ' even when the source existed.
        newTBdict.Add("ExistingObject", False)
        tb = srow.Table

        Dim children() As DataRow
        Dim crow As DataRow
        Dim nc As FilerDataSet.AggregateRow
        Dim nv As FilerDataSet.FlexVolRow
        Dim newQtree As FilerDataSet.QtreeRow
        Dim filerPtr As Long
        Select Case tb.TableName
            Case filerDS.Aggregate.TableName
                newTBdict.Add("filerid", pid)
                nc = cloneStorageContainerRow(srow, newName, newTBdict)
                children = srow.GetChildRows("FK_Aggregate_Flexvol")
                For Each crow In children
                    CloneStorageContainer(crow, SDS_Globals.NodeType.Aggregate, nc.AggregateID)
                Next
            Case filerDS.FlexVol.TableName
                newTBdict.Add("aggregateid", pid)
                ' A cloned volume moves to the target aggregate's controller and is put in that
                ' controller's vfiler0. GetVfiler0ID returns 0 when that record is absent.
                filerPtr = filerDS.Aggregate.FindByAggregateID(pid).FilerID
                newTBdict.Add("filerid", filerPtr)
                newTBdict.Add("vfilerID", GetVfiler0ID(filerPtr))
                nv = cloneStorageContainerRow(srow, newName, newTBdict)
                children = srow.GetChildRows("FK_Flexvol_Qtree")
                For Each crow In children
                    CloneStorageContainer(crow, SDS_Globals.NodeType.FlexVol, nv.FlexVolID)
                Next
                ' Only LUNs with QtreeID -1 are copied here. LUNs inside qtrees are copied by the
                ' qtree branch, so copying them here too would create duplicates.
                children = srow.GetChildRows("FK_Flexvol_LUN")
                For Each crow In children
                    If crow("QtreeID") = -1 Then
                        CloneStorageContainer(crow, SDS_Globals.NodeType.FlexVol, nv.FlexVolID)
                    End If
                Next
            Case filerDS.Qtree.TableName
                newTBdict.Add("volumeid", pid)
                newTBdict.Add("filerid", filerDS.FlexVol.FindByFlexVolID(pid).FilerID)
                newQtree = cloneStorageContainerRow(srow, newName, newTBdict)
                children = srow.GetChildRows("FK_Qtree_LUN")
                For Each crow In children
                    CloneStorageContainer(crow, SDS_Globals.NodeType.Qtree, newQtree.QtreeID)
                Next
            Case filerDS.LUN.TableName

                Dim lunlist As FilerDataSet.iGroupRow() = Nothing
                Dim filerID1 As Long = -1
                If ntype = SDS_Globals.NodeType.FlexVol Then

                    filerID1 = filerDS.FlexVol.FindByFlexVolID(pid).FilerID
                    newTBdict.Add("filerid", filerID1)
                    newTBdict.Add("volumeid", pid)
                    newTBdict.Add("qtreeid", -1)
                ElseIf ntype = SDS_Globals.NodeType.Qtree Then
                    filerID1 = filerDS.Qtree.FindByQtreeID(pid).FilerID
                    newTBdict.Add("filerid", filerID1)
                    newTBdict.Add("qtreeid", pid)
                    newTBdict.Add("volumeid", filerDS.Qtree.FindByQtreeID(pid).VolumeID)
                End If
                'check if mapped igroup is valid
                If srow.Table.Columns.Contains("PresetValue") AndAlso srow("PresetValue") = "iGroup" Then
                    lunlist = filerDS.iGroup.Select("Name='" & srow("MappedTo") & "' And FilerId=" & filerID1)

                    If lunlist.Length = 0 Then
                        newTBdict.Add("MappedTo", "")
                    End If
                End If
                cloneStorageContainerRow(srow, newName, newTBdict)
        End Select
        swCloneContainer.Stop()
    End Sub
    ''' <summary>
    ''' Picks a name for the copy that is not used within the target scope. Aggregates and volumes
    ''' are unique per controller; qtrees and LUNs are unique per volume. When the copy stays in its
    ''' source's parent, the trailing number is always bumped. "vol" becomes "vol1", and "vol9"
    ''' becomes "vol10", because "l9" is not numeric. An unknown pntype returns Nothing.
    ''' </summary>
    Private Function createUniqueContainerName(ByVal srow As DataRow, ByVal pntype As Integer, ByVal parentid As Long)
        Dim selectionstr As String
        Dim newseq As Integer
        Dim oldseq As String
        Dim newName As String
        Dim pos As Integer
        Dim parentIDKey As String
        Dim oldName As String = srow("name")

        oldseq = oldName.Substring(oldName.Length - 1)

        'determine volume sequence
        newseq = 0
        pos = oldName.Length
        ' Only the last character is read as the sequence at first, so "vol19" starts with pos at
        ' 4 and newseq 9.
        If IsNumeric(oldName.Substring((pos - 1))) Then
            pos = pos - 1
            newseq = oldName.Substring(pos)
        End If
        newName = oldName

        Select Case pntype
            Case SDS_Globals.NodeType.Filer
                parentIDKey = "FilerID"
            Case SDS_Globals.NodeType.Aggregate
                parentIDKey = "FilerID"
                parentid = filerDS.Aggregate.FindByAggregateID(parentid).FilerID
            Case SDS_Globals.NodeType.FlexVol
                parentIDKey = "VolumeID"
            Case SDS_Globals.NodeType.Qtree
                parentIDKey = "VolumeID"
                parentid = filerDS.Qtree.FindByQtreeID(parentid).VolumeID
            Case Else
                Return Nothing
        End Select


        If srow(parentIDKey) = parentid Then
            ' When the sequence is 9, 99 or 999 and the character before it is a digit, the suffix
            ' is widened by one digit. "vol19" thus continues as 19 and becomes "vol20" rather
            ' than "vol110".
            If ((newseq = 9) Or (newseq = 99) Or (newseq = 999)) And IsNumeric(newName.Substring((pos - 1))) Then
                pos = pos - 1
                newseq = newName.Substring(pos)
            End If

            newseq = newseq + 1
            newName = newName.Substring(0, pos) & newseq
        End If

        selectionstr = parentIDKey & "=" & parentid & " And name='" & newName & "'"

        ' Keeps bumping the number, with the same widening rule, until no row in the scope has the
        ' name. A copy placed under a different parent keeps the source name unless it collides
        ' there.
        Do While srow.Table.Select(selectionstr).Length > 0
            If ((newseq = 9) Or (newseq = 99) Or (newseq = 999)) And IsNumeric(newName.Substring((pos - 1))) Then
                pos = pos - 1
                newseq = newName.Substring(pos)
            End If

            newseq = newseq + 1
            newName = newName.Substring(0, pos) & newseq
            selectionstr = parentIDKey & "=" & parentid & " And name='" & newName & "'"
        Loop

        Return newName

    End Function
    ''' <summary>
    ''' Copies one row's values into a new row of the same table. The first value is cleared so the
    ''' source key is not reused; callers read the new key back, for example AggregateID. The name
    ''' and every pdict entry, keyed by column name, are then written over the copied values. Any
    ''' exception is discarded, and whatever newrow holds at that point is returned, Nothing if the
    ''' add itself failed.
    ''' </summary>
    Private Function cloneStorageContainerRow(ByVal srow As DataRow, ByVal newName As String, ByVal pdict As Dictionary(Of String, Object)) As DataRow
        Dim newrow As DataRow = Nothing
        Dim tb As DataTable
        Dim newRGmember As FilerDataSet.RaidGroupDisksRow
        Dim newData As Object()
        tb = srow.Table
        newData = srow.ItemArray
        newData(0) = Nothing

        Try
            Select Case tb.TableName
                Case filerDS.Aggregate.TableName
                    newData(filerDS.Aggregate.Columns("Name").Ordinal) = newName
                    For Each pprop As String In pdict.Keys
                        newData(filerDS.Aggregate.Columns(pprop).Ordinal) = pdict(pprop)
                    Next
                    newrow = filerDS.Aggregate.Rows.Add(newData)
                    newrow.AcceptChanges()

                    Dim arow As FilerDataSet.AggregateRow = srow
                    Dim newarow As FilerDataSet.AggregateRow = newrow
                    Dim newRGrow As FilerDataSet.RaidGroupRow = Nothing
                    Dim row As FilerDataSet.RaidGroupRow

                    ' This check runs only when an aggregate is cloned onto a controller in
                    ' another cluster. If the target controller has no DiskAllocation row for a
                    ' disk type used, the user is told, the type is cleared, and the copy is
                    ' returned without RAID groups.
                    If arow.FilerRow.ClusterID <> newarow.FilerRow.ClusterID Then
                        If Not newarow.AdvRGLayout Then
                            If filerDS.DiskAllocation.Select("Filerid=" & newarow.FilerID & " and diskType='" & newarow.DiskType & "'").Length = 0 Then
                                Dim msg As Object = newarow.DiskType & " is not installed in " & newarow.FilerRow.Hostname & ". DiskType information is not copied with " & newName
                                MsgBox(msg)
                                newarow.DiskType = ""
                                newarow.AcceptChanges()
                                newrow = newarow
                                Return newrow
                            End If

                        Else
                            ' In the advanced layout every RAID group disk size is checked. The
                            ' first size not installed also turns AdvRGLayout off, and the copy
                            ' again has no RAID groups.
                            For Each row In arow.GetRaidGroupRows
                                For Each newRGmember In row.GetRaidGroupDisksRows
                                    If filerDS.DiskAllocation.Select("Filerid=" & newarow.FilerID & " and diskType='" & newRGmember.DiskSize & "'").Length = 0 Then
                                        Dim msg As Object = newRGmember.DiskSize & " is not installed in " & newarow.FilerRow.Hostname & ". DiskType information is not copied with " & newName
                                        MsgBox(msg)
                                        newarow.DiskType = ""
                                        newarow.AdvRGLayout = False
                                        newarow.AcceptChanges()
                                        newrow = newarow
                                        Return newrow
                                    End If
                                Next
                            Next
                        End If
                    End If


                    ' RAID groups and their disk rows are copied with new keys. The second value
                    ' of each copied row is pointed at the new aggregate or new RAID group, so the
                    ' copies hang under the clone rather than the source.
                    For Each row In arow.GetRaidGroupRows
                        newData = row.ItemArray
                        newData(0) = Nothing
                        newData(1) = newarow.AggregateID
                        newRGrow = filerDS.RaidGroup.Rows.Add(newData)
                        For Each newRGmember In row.GetRaidGroupDisksRows
                            newData = newRGmember.ItemArray
                            newData(0) = Nothing
                            newData(1) = newRGrow.RAIDGroupID
                            filerDS.RaidGroupDisks.Rows.Add(newData)
                        Next
                    Next
                Case filerDS.FlexVol.TableName
                    newData(filerDS.FlexVol.Columns("Name").Ordinal) = newName
                    For Each pprop As String In pdict.Keys
                        newData(filerDS.FlexVol.Columns(pprop).Ordinal) = pdict(pprop)
                    Next
                    newrow = filerDS.FlexVol.Rows.Add(newData)
                    newrow.AcceptChanges()
                Case filerDS.Qtree.TableName
                    newData(filerDS.Qtree.Columns("Name").Ordinal) = newName
                    For Each pprop As String In pdict.Keys
                        newData(filerDS.Qtree.Columns(pprop).Ordinal) = pdict(pprop)
                    Next
                    newrow = filerDS.Qtree.Rows.Add(newData)
                    newrow.AcceptChanges()
                Case filerDS.LUN.TableName
                    newData(filerDS.LUN.Columns("Name").Ordinal) = newName
                    For Each pprop As String In pdict.Keys
                        newData(filerDS.LUN.Columns(pprop).Ordinal) = pdict(pprop)
                    Next
                    newrow = filerDS.LUN.Rows.Add(newData)
                    newrow.AcceptChanges()
            End Select
        Catch ex As Exception

        End Try
        Return newrow
    End Function


    ''' <summary>
    ''' The RAID group ID must exist; the row overload reads it without a check.
    ''' </summary>
    Public Function getNumberOfdisksInRaidGroup(ByVal rgid As Long) As Integer
        Dim rr As FilerDataSet.RaidGroupRow

        rr = filerDS.RaidGroup.FindByRAIDGroupID(rgid)
        Return getNumberOfdisksInRaidGroup(rr)

    End Function

    ''' <summary>
    ''' Sums the Disks count of each disk row in the group and doubles it for SyncMirrored
    ''' aggregates: rows of 12 and 2 disks give 14, or 28 when mirrored.
    ''' </summary>
    Public Function getNumberOfdisksInRaidGroup(ByVal rr As FilerDataSet.RaidGroupRow) As Integer

        Dim totaldisk As Integer = 0
        Dim syncFactor As Integer = 1
        If rr.AggregateRow.SyncMirrored Then
            syncFactor = 2
        End If

        Dim rgd As FilerDataSet.RaidGroupDisksRow
        For Each rgd In rr.GetRaidGroupDisksRows
            totaldisk = totaldisk + rgd.Disks * syncFactor
        Next
        Return totaldisk
    End Function

    ''' <summary>
    ''' excludeExistingObject skips RAID groups flagged as existing, so only newly designed groups
    ''' are counted. The aggregate must exist.
    ''' </summary>
    Public Function getNumberOfdisksInAggregate(ByVal aggrid As Long, Optional ByVal excludeExistingObject As Boolean = False) As Integer
        Dim ar As FilerDataSet.AggregateRow
        Dim totaldisk As Integer = 0
        ar = filerDS.Aggregate.FindByAggregateID(aggrid)
        For Each rr As FilerDataSet.RaidGroupRow In ar.GetRaidGroupRows
            If excludeExistingObject AndAlso rr.ExistingObject Then
                Continue For
            End If
            totaldisk = totaldisk + getNumberOfdisksInRaidGroup(rr)
        Next
        Return totaldisk
    End Function

    ''' <summary>
    ''' Does nothing if the controller already has a vfiler0. It must run after MakeDefaultIPSpace:
    ''' the new record takes the default IPSpace's ID, and without that record GetDefaultIPSpaceID
    ''' shows a message box and gives 0.
    ''' </summary>
    Public Sub MakeVfiler0(ByVal fdr As FilerDataSet.FilerRow)
        Dim newVfiler0 As FilerDataSet.MultiStoreRow

        ' Make a vfiler0 record
        If filerDS.MultiStore.Select("FilerID = " & fdr.FilerID & " AND Name = 'vfiler0'").Length > 0 Then Exit Sub    ' vfiler0 is already created

        newVfiler0 = filerDS.MultiStore.NewMultiStoreRow
        newVfiler0.FilerID = fdr.FilerID
        newVfiler0.Name = "vfiler0"
        newVfiler0.IPSpaceID = GetDefaultIPSpaceID(fdr.FilerID)
        filerDS.MultiStore.AddMultiStoreRow(newVfiler0)
    End Sub

    ''' <summary>
    ''' Get-or-create for the controller's "default-ipspace" record, which MakeVfiler0 and
    ''' CreateDRVfiler depend on. A new row is added but not accepted.
    ''' </summary>
    Public Function MakeDefaultIPSpace(ByVal fdr As FilerDataSet.FilerRow) As FilerDataSet.IPSpaceRow
        Dim dataRows() As FilerDataSet.IPSpaceRow
        Dim ipSpaceRow As FilerDataSet.IPSpaceRow

        ' Make a default IPSpace record
        dataRows = filerDS.IPSpace.Select("Name = 'default-ipspace' AND FilerID = " & fdr.FilerID)
        If dataRows.Length = 0 Then
            ipSpaceRow = filerDS.IPSpace.NewIPSpaceRow
            ipSpaceRow.FilerID = fdr.FilerID
            ipSpaceRow.Name = "default-ipspace"
            filerDS.IPSpace.AddIPSpaceRow(ipSpaceRow)
        Else
            ipSpaceRow = dataRows(0)
        End If
        Return ipSpaceRow
    End Function


    ''' <summary>
    ''' The SnapMirror ID must exist. AcceptChanges commits the rename at once.
    ''' </summary>
    Public Sub UpdateSnapMirrorDestQtreeName(ByVal SnapMirrorId As Integer, ByVal NewName As String)
        Dim snapMirrorRow As FilerDataSet.SnapMirrorRow
        snapMirrorRow = filerDS.SnapMirror.FindBySnapMirrorID(SnapMirrorId)
        snapMirrorRow.BeginEdit()
        snapMirrorRow.DestQtree = NewName
        snapMirrorRow.EndEdit()
        snapMirrorRow.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Same pattern for SnapVault: the ID must exist and the rename is committed at once.
    ''' </summary>
    Public Sub UpdateSnapVaultDestQtreeName(ByVal SnapVaultId As Integer, ByVal NewName As String)
        Dim sv As FilerDataSet.SnapVaultRow
        sv = filerDS.SnapVault.FindBySnapVaultID(SnapVaultId)
        sv.BeginEdit()
        sv.DestQtree = NewName
        sv.EndEdit()
        sv.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Returns the highest ShelfID across the cluster's stacks of that stack type, or 0 when there
    ''' are none.
    ''' </summary>
    Public Function GetMaxShelfIdInDS4243(ByVal ClusterId As Integer) As Integer
        Dim retVal As Integer = 0
        For Each json As FilerDataSet.ShelfStackRow In filerDS.ShelfStack.Select("ClusterId = " & ClusterId & " And StackType = 'DS4243'")
            For Each row As FilerDataSet.DiskShelfRow In json.GetDiskShelfRows()
                If row.ShelfID > retVal Then retVal = row.ShelfID
            Next
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Creates a whole-volume SnapMirror relationship (SrcQtreeID -1) from sourceVol to destVol. If
    ''' destVol holds LUNs the user must confirm, and declining returns Nothing. Sizes are compared
    ''' in MB, so a 500 GB destination is smaller than a 1 TB source.
    ''' </summary>
    Public Function CreateVSM(ByVal sourceVol As FilerDataSet.FlexVolRow, ByVal destVol As FilerDataSet.FlexVolRow) As FilerDataSet.SnapMirrorRow

        If destVol.GetLUNRows.Length > 0 Then
            If MsgBox("Volume " & destVol.Name & " includes LUNs and will be overwritten. Do you still want to set this volume as a Snapmirror destionation volume?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return Nothing
            End If
        End If
        Dim ndestsize As Long
        Dim nsourcesize As Long

        Dim newRow = filerDS.SnapMirror.NewSnapMirrorRow
        newRow.SrcFilerID = sourceVol.FilerID
        newRow.SrcVolumeID = sourceVol.FlexVolID
        newRow.SrcQtreeID = -1
        newRow.DestFilerID = destVol.FilerID
        newRow.DestVolumeID = destVol.FlexVolID
        newRow.DestQtree = ""
        newRow.Sync = False
        filerDS.SnapMirror.AddSnapMirrorRow(newRow)

        ' Check if the destination volume size is bigger than the source volume size.
        ndestsize = WAFL.ConvertSize(destVol.Size, destVol.Unit, "MB")
        nsourcesize = WAFL.ConvertSize(sourceVol.Size, sourceVol.Unit, "MB")

        If ndestsize < nsourcesize Then
            MsgBox("Volume " & destVol.Name & " size is less than source volume. Volume size is created. ")
            destVol.BeginEdit()
            ' Create same size of volume of Source volume
            destVol.Size = newRow.FlexVolRowByFK_FlexVol_SnapMirror.Size
            destVol.Unit = newRow.FlexVolRowByFK_FlexVol_SnapMirror.Unit
            ' set Guarantee of new volume as none. 
            destVol.Guarantee = "none"
            destVol.EndEdit()
        End If

        Return newRow
    End Function

    ''' <summary>
    ''' Creates the destination qtree first and then the SnapMirror row. The row's generated
    ''' SnapMirrorID can only be stored on the qtree after AddSnapMirrorRow. Qtree AcceptChanges
    ''' commits every pending qtree change, including the new one.
    ''' </summary>
    Public Function CreateQSM(ByVal sourceVol As FilerDataSet.FlexVolRow, ByVal sourceQtreeID As Long, ByVal destVol As FilerDataSet.FlexVolRow, ByVal destQtreeName As String) As FilerDataSet.SnapMirrorRow
        Dim newQT As FilerDataSet.QtreeRow
        newQT = filerDS.Qtree.NewQtreeRow
        newQT.Name = destQtreeName
        newQT.FilerID = destVol.FilerID
        newQT.VolumeID = destVol.FlexVolID
        filerDS.Qtree.AddQtreeRow(newQT)

        Dim newRow As FilerDataSet.SnapMirrorRow = filerDS.SnapMirror.NewSnapMirrorRow
        newRow.SrcFilerID = sourceVol.FilerID
        newRow.SrcVolumeID = sourceVol.FlexVolID
        newRow.SrcQtreeID = sourceQtreeID
        newRow.DestFilerID = destVol.FilerID
        newRow.DestVolumeID = destVol.FlexVolID
        newRow.DestQtree = destQtreeName
        newRow.Sync = False
        filerDS.SnapMirror.AddSnapMirrorRow(newRow)
        newQT.SnapMirrorId = newRow.SnapMirrorID
        filerDS.Qtree.AcceptChanges()
        Return newRow
    End Function

    ''' <summary>
    ''' Creates or updates a disaster-recovery vfiler on destfilerID, copying the source vfiler's
    ''' protocol flags and leaving the IP address blank. isExisting is True on the path that builds
    ''' a new row, and it selects AddMultiStoreRow over EndEdit. The destination controller's
    ''' default IPSpace should exist; otherwise its ID is 0 after a message box.
    ''' </summary>
    Public Function CreateDRVfiler(ByVal drSourceVfiler As FilerDataSet.MultiStoreRow, ByVal destfilerID As Long, ByVal DRvfiler As FilerDataSet.MultiStoreRow, ByVal Name As String) As FilerDataSet.MultiStoreRow
        Dim isExisting As Boolean
        Dim oldSourceVfilerID As Long
        If (DRvfiler Is Nothing) Then
            DRvfiler = filerDS.MultiStore.NewMultiStoreRow
            isExisting = True
            oldSourceVfilerID = -1
        Else
            DRvfiler.BeginEdit()
            isExisting = False
            oldSourceVfilerID = DRvfiler.SourceVFilerID
        End If

        DRvfiler.Name = Name
        DRvfiler.FilerID = destfilerID
        DRvfiler.IPSpaceID = GetDefaultIPSpaceID(DRvfiler.FilerID)

        DRvfiler.IPAddress = ""
        DRvfiler.protoRSH = drSourceVfiler.protoRSH
        DRvfiler.protoCIFS = drSourceVfiler.protoCIFS
        DRvfiler.protoiSCSI = drSourceVfiler.protoiSCSI
        DRvfiler.protoHTTP = drSourceVfiler.protoHTTP
        DRvfiler.protoNFS = drSourceVfiler.protoNFS
        DRvfiler.protoFTP = drSourceVfiler.protoFTP
        DRvfiler.DRvFiler = True
        DRvfiler.SourceVFilerID = drSourceVfiler.vFilerID
        If isExisting Then
            filerDS.MultiStore.AddMultiStoreRow(DRvfiler)
        Else
            DRvfiler.EndEdit()
        End If
        'if vfiler is different, update drc of all volumes
        If oldSourceVfilerID <> drSourceVfiler.vFilerID Then
            Dim vol As FilerDataSet.FlexVolRow
            For Each vol In drSourceVfiler.GetFlexVolRows()
                ConfigDRVfilerSnapMirror(vol, DRvfiler)
            Next
        End If

        Return DRvfiler
    End Function


    ''' <summary>
    ''' Pairs a source volume with a same-named volume on the DR controller. A single match is moved
    ''' into the DR vfiler, relationships from other sources are deleted, and a SnapMirror is
    ''' created if none remains. With no match, the source volume is cloned into the controller's
    ''' first aggregate under the same name and mirrored. With several matches, or no aggregates,
    ''' nothing is created.
    ''' </summary>
    Public Sub ConfigDRVfilerSnapMirror(ByVal srcVolume As FilerDataSet.FlexVolRow, ByVal DRVfiler As FilerDataSet.MultiStoreRow)
        Dim aggregateRow As FilerDataSet.AggregateRow
        Dim controllerRow As FilerDataSet.FilerRow = DRVfiler.FilerRow
        Dim rows() As FilerDataSet.FlexVolRow
        If (controllerRow.GetAggregateRows.Length > 0) Then
            aggregateRow = controllerRow.GetAggregateRows()(0)
        End If
        rows = filerDS.FlexVol.Select("filerid=" & controllerRow.FilerID & " And name ='" & srcVolume.Name & "'")
        Dim targetVolume As FilerDataSet.FlexVolRow
        If rows.Length = 1 Then
            targetVolume = rows(0)
            targetVolume.vFilerID = DRVfiler.vFilerID
            ' Deleting relationships from other source volumes leaves at most the one from
            ' srcVolume. The Length check below then decides whether CreateVSM still needs to run.
            For Each smr As FilerDataSet.SnapMirrorRow In targetVolume.GetSnapMirrorRowsByFK_FlexVol_SnapMirror1()
                If smr.SrcVolumeID <> srcVolume.FlexVolID Then
                    smr.Delete()
                End If
            Next
            If targetVolume.GetSnapMirrorRowsByFK_FlexVol_SnapMirror1().Length = 0 Then
                CreateVSM(srcVolume, targetVolume)
            End If
        ElseIf rows.Length = 0 Then
            'volume doesn't exist on target
            If aggregateRow Is Nothing Then Return
            Dim dataRowDict As New Dictionary(Of String, Object)

            dataRowDict.Add("filerid", DRVfiler.FilerID)
            dataRowDict.Add("vfilerID", DRVfiler.vFilerID)
            dataRowDict.Add("AggregateID", aggregateRow.AggregateID)

            ' The clone keeps the source name and moves to the DR controller, vfiler and first
            ' aggregate. CreateVSM then compares sizes and may ask about LUNs already on the copy.
            Dim newFlexVolRow As DataRow = cloneStorageContainerRow(srcVolume, srcVolume.Name, dataRowDict)
            CreateVSM(srcVolume, newFlexVolRow)
        End If
    End Sub
End Class
