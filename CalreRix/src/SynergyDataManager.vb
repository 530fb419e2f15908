Imports SynergyModelPortability
Imports GaldaLor.Synergy.Data
Imports GaldaLor.Synergy.Data.DM
''' <summary>
''' Answers catalogue lookups through one shared instance, reached via getInstance, that wraps the
''' myDM object loaded once in the private constructor. Most queries start from a model name and an
''' operating system version string. The version is first cut back to the longest prefix the model
''' has a binding for. That platform/OS binding row then gives the drives, shelves and limits
''' allowed for it, which are returned as filtered, sorted DataViews or integers. Single-item
''' lookups select rows by name; when nothing matches they show a modal message box and return
''' Nothing, so callers must handle Nothing. No per-call state is kept between calls.
''' </summary>
Public Class SynergyDataManager

    Private myDM As DM
    ''' <summary>
    ''' Locked in getInstance so that concurrent first calls create only one instance.
    ''' </summary>
    Shared lckInstance As New Object

    Shared lckLog As New Object

    Private Shared smlInstance As SynergyDataManager = Nothing

    Public Shared ReadOnly Property getInstance() As SynergyDataManager
        Get
            ' Under the lock the first call builds the instance, and every later call returns that
            ' same object.
            SyncLock lckInstance
                If smlInstance Is Nothing Then
                    smlInstance = New SynergyDataManager
                End If
                Return smlInstance
            End SyncLock
        End Get
    End Property
    ''' <summary>
    ''' Private so instances come only from getInstance; myDM is assigned once here and every lookup
    ''' method reads it.
    ''' </summary>
    Private Sub New()
        myDM = GaldaLor.Synergy.Data.LazyDataManagerLoader.DataManager
    End Sub

    Public Function getDM() As DM
        Return myDM
    End Function

    Public Function getDiskDriveDataView(ByVal Model As String, ByVal OntapVersion As String, ByVal includeSASDrive As Boolean, ByVal includeFCDrive As Boolean, ByVal includeATADrive As Boolean, Optional ByVal IsEmbeddedDrive As Boolean = False) As DataView
        ' Throws a plain Exception when no prefix of OntapVersion matches a release bound to the
        ' model.
        Dim OSrow As OperatingSystemReleaseRow = TryFindTheMostMatchedONTAPVersionInDM(Model, OntapVersion)
        If OSrow Is Nothing Then
            Throw New Exception()
        End If

        Dim bpOS As BoundPlatformOSRow = getPlatformOSBindingRow(Model, OSrow.Version)
        If IsEmbeddedDrive Then

            Try

                ' Embedded drives past their end of availability are dropped. CopyToDataTable
                ' throws on an empty sequence, and any exception here yields an empty DataView
                ' with no columns.
                Dim Drives As DM.DriveRow() = bpOS.GetEmbeddedDriveShelfBindings().Where(Function(boundDrive) _
                                                                        Not boundDrive.DriveRow.IsPastKnownEndOfAvailability()).Select( _
                                                                        Function(boundDrive) boundDrive.DriveRow).ToArray()
                Return New DataView(Drives.CopyToDataTable())
            Catch ex As Exception
                Return New DataView()

            End Try


        Else

            Dim Drives As DM.DriveRow()
            ' Non-embedded drives come from the platform/OS drive bindings, again without drives
            ' past end of availability.
            Drives = bpOS.GetBoundPlatformOSDriveRows _
                (). _
                Where(Function(boundDrive) _
                          Not boundDrive.DriveRow.IsPastKnownEndOfAvailability() _
                     ). _
                Select(Function(boundDrive) _
                           boundDrive.DriveRow _
                ).ToArray()


            ' This path has no Try, so an empty drive list makes CopyToDataTable throw to the
            ' caller.
            Dim retViewTb As DataView = New DataView(Drives.CopyToDataTable())

            ' check the filters
            '20090908: add SATA filters
            If includeSASDrive = False Then retViewTb.RowFilter = retViewTb.RowFilter & IIf(retViewTb.RowFilter = "", "driveType<>'SAS'", " And driveType<>'SAS'")
            If includeFCDrive = False Then retViewTb.RowFilter = retViewTb.RowFilter & IIf(retViewTb.RowFilter = "", "driveType<>'FC'", " And driveType<>'FC'")
            If includeATADrive = False Then retViewTb.RowFilter = retViewTb.RowFilter & IIf(retViewTb.RowFilter = "", "driveType<>'SATA'", " And driveType<>'SATA'")
            ' SSD drives are excluded whatever the three flags say.
            retViewTb.RowFilter = retViewTb.RowFilter & IIf(retViewTb.RowFilter = "", "driveType<>'SSD'", " And driveType<>'SSD'")
            retViewTb.Sort = "driveType ASC,MarketingCapacity_GB DESC"
            ' ToTable(True, ...) keeps only the SDS_DriveName column, drops duplicate names and
            ' copies rows in the view's sort order. The returned view therefore lists names by
            ' type, then largest capacity, but has no sort of its own.
            Return New DataView(retViewTb.ToTable(True, "SDS_DriveName"))
        End If

    End Function

    ''' <summary>
    ''' Matches SDS_DriveName exactly and returns the first row when several match.
    ''' </summary>
    Public Function getDiskDrive(ByVal DiskSize As String) As DM.DriveRow
        Dim drives As DM.DriveRow() = CType(myDM.Drive.Select("SDS_DriveName = '" & DiskSize & "'"), DM.DriveRow())
        If drives.Length = 0 Then
            DisplayModelNotFoundError(DiskSize)
            Return Nothing
        End If
        Return drives(0)
    End Function
    ''' <summary>
    ''' When a shelf is given, only drives bound to it are searched, and rows with a null name are
    ''' skipped. A miss shows the message and returns Nothing without searching the whole catalogue.
    ''' Only a Nothing shelf falls back to the catalogue-wide overload.
    ''' </summary>
    Public Function getDiskDrive(ByVal DiskSize As String, shelf As DM.ShelfRow) As DM.DriveRow

        If shelf IsNot Nothing Then
            Dim boundDrive As DM.BoundShelfDriveRow = shelf.GetBoundShelfDriveRows().FirstOrDefault(Function(s) _
                                                                                                        Not s.DriveRow.IsSDS_DriveNameNull() _
                                                                                                    AndAlso s.DriveRow.SDS_DriveName = DiskSize)
            If boundDrive Is Nothing Then
                DisplayModelNotFoundError(DiskSize)
                Return Nothing
            Else
                Return boundDrive.DriveRow
            End If
        End If

        Return getDiskDrive(DiskSize)
    End Function
    ''' <summary>
    ''' Give a model name (T3200 etc..), figure out platform group of that model.
    ''' </summary>
    ''' <param name="modelname">model name of the unit</param>
    ''' <returns>The platform group of the given model</returns>
    ''' <remarks></remarks>
    Public Function getPlatformGroup(modelname As String) As String
        ' Returns an empty string for an unknown model instead of Nothing.
        Dim platformModel As DM.PlatformModelRow = getGaldaLorPlatform(modelname)
        If platformModel IsNot Nothing Then
            Return platformModel.PlatformFamilyRow.PlatformGroupRow.Name
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Give a model name (T3200 etc..) get its Galdalor_PlatformModel Row.
    ''' </summary>
    ''' <param name="modelname">model name of the unit</param>
    ''' <returns>The Galdalor_PlatformModel Row or NULL(out of range)</returns>
    ''' <remarks></remarks>
    Public Function getGaldaLorPlatform(ByVal modelname As String) As DM.PlatformModelRow
        Try
            ' Either exception type from the indexer means the model is unknown and gives Nothing;
            ' other exceptions propagate.
            Return myDM.PlatformModel(modelname)
        Catch nte As GaldaLor.Synergy.Data.DatabaseException
            Return Nothing
        Catch kne As KeyNotFoundException
            Return Nothing
        End Try
    End Function

    Public Function getFCSwitch(ByVal modelname As String) As DM.SwitchRow
        Try
            ' A DatabaseException shows the same not-supported message as an empty result.
            Dim drives As DM.SwitchRow() = CType(myDM.Switch.Select("SDS_ModelName = '" & modelname & "'"), DM.SwitchRow())
            If drives.Length = 0 Then
                DisplayModelNotFoundError(modelname)
                Return Nothing
            End If
            If drives.Length > 1 Then
                Return drives(0)
            End If
            Return drives(0)
        Catch ex As GaldaLor.Synergy.Data.DatabaseException
            DisplayModelNotFoundError(modelname)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Get a PCI card list for customer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function getPCIDataView() As DataView
        ' The view is built on the live card table, so it reflects later changes to that table.
        Dim types As New DataView(myDM.SDSCardModel)
        types.Sort = "SDSCardModel ASC"
        Return types
    End Function

    Public Function getDMSDSPCICard(ByVal cardModel As String) As DM.SDSCardModelRow
        Try
            Dim drives As DM.SDSCardModelRow() = CType(myDM.SDSCardModel.Select("SDSCardModel = '" & cardModel & "'"), DM.SDSCardModelRow())
            If drives.Length = 0 Then
                DisplayModelNotFoundError(cardModel)
                Return Nothing
            End If
            Return drives(0)
        Catch ex As GaldaLor.Synergy.Data.DatabaseException
            DisplayModelNotFoundError(cardModel)
            Return Nothing
        End Try
    End Function


    Public Function getDMShelf(ByVal modelname As String) As DM.ShelfRow
        Try
            ' Returns the first shelf whose ShelfName matches; a miss or DatabaseException shows
            ' the message and gives Nothing.
            Dim shelves As DM.ShelfRow() = CType(myDM.Shelf.Select("ShelfName = '" & modelname & "'"), DM.ShelfRow())
            If shelves.Length = 0 Then
                DisplayModelNotFoundError(modelname)
                Return Nothing
            End If
            Return shelves(0)
        Catch de As GaldaLor.Synergy.Data.DatabaseException
            DisplayModelNotFoundError(modelname)
            Return Nothing
        End Try
    End Function
    Public Function getDiskDriveDataViewByShelf(ByVal Model As String, ByVal OS As String, shelfname As String) As DataView

        ' Like getDiskDriveDataView, this throws when no version prefix matches the model.
        Dim osRow As OperatingSystemReleaseRow = TryFindTheMostMatchedONTAPVersionInDM(Model, OS)
        If osRow Is Nothing Then
            Throw New Exception()
        End If

        Dim bpOS As BoundPlatformOSRow = getPlatformOSBindingRow(Model, osRow.Version)
        Try
            ' The shelf is matched case-insensitively among shelves bound to the platform/OS.
            ' Single throws when none or several match, and that lands in the Catch below.
            Dim shelf As ShelfRow = bpOS.GetBoundPlatformOSShelfRows().Where(Function(boundShelf) _
                                                                                  boundShelf.ShelfRow.ShelfName.ToUpper() = shelfname.ToUpper() _
                                                                        ).Select(Function(boundShelf) _
                                                                                     boundShelf.ShelfRow _
                                                                                ).Single()

            Dim platformDrives As DriveRow() = _
                bpOS.GetBoundPlatformOSDriveRows().Select(Function(BoundDrive) BoundDrive.DriveRow).ToArray()

            ' Only drives both bound to the shelf and allowed for the platform/OS are kept, and
            ' Distinct removes repeated bindings. Unlike getDiskDriveDataView, drives past end of
            ' availability are not filtered out.
            Dim myDrives As DriveRow() = shelf.GetBoundShelfDriveRows.Where(Function(boundDrive) _
                                                                         platformDrives.Contains(boundDrive.DriveRow)).Select(Function(BoundDrive) _
                                                        BoundDrive.DriveRow).Distinct().ToArray()

            Dim retValue As New DataView(myDrives.CopyToDataTable())
            retValue.Sort = "driveType ASC,MarketingCapacity_GB DESC"
            Return retValue


        Catch ex As Exception
            ' On any failure, including an empty drive list, this returns an empty view with the
            ' drive table's schema and the same sort, so bound columns still resolve.
            Dim retValue As New DataView(New DM.DriveDataTable())
            retValue.Sort = "driveType ASC,MarketingCapacity_GB DESC"
            Return retValue

        End Try

    End Function

    Public Function getPlatformOSBindingRow(ByVal modelname As String, ByVal ontapVersion As String) As DM.BoundPlatformOSRow
        Dim model As DM.PlatformModelRow = getGaldaLorPlatform(modelname)
        Return getPlatformOSBindingRow(model, ontapVersion)
    End Function

    ''' <summary>
    ''' Returns the first binding whose Version equals ontapVersion exactly, or Nothing. A Nothing
    ''' model, as the model-name overload passes for an unknown model, also gives Nothing.
    ''' </summary>
    Public Function getPlatformOSBindingRow(ByVal model As DM.PlatformModelRow, ByVal ontapVersion As String) As DM.BoundPlatformOSRow

        If model Is Nothing Then Return Nothing
        Dim list As Object = model.GetBoundPlatformOSRows.Where(Function(boundedRow) _
                                                          boundedRow.Version = ontapVersion).Select(Function(boundedRow) boundedRow)
        For Each boundedRow As DM.BoundPlatformOSRow In list
            Return boundedRow
        Next
        Return Nothing

    End Function
    Public Sub DisplayModelNotFoundError(ByVal modelName)
        ' The box is modal and blocks the calling thread until the user clicks OK.
        MsgBox(modelName & " is not supported in Storage Design Studio. Please report to GaldaLor Synergy team if you think this model should be supported!", MsgBoxStyle.OkOnly, "Model not Supported")
    End Sub

    ''' <summary>
    ''' Get all fc switch
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getFCSwitchDataView(Optional ByVal FMCSwitchOnly As Boolean = False) As DataView
        ' A new table is built on every call, so callers may change it freely.
        Dim dtblSwitch As New DataTable
        Dim dRow As DataRow
        dtblSwitch.Columns.Add("FullModelName")
        dtblSwitch.Columns.Add("Model")
        dtblSwitch.Columns.Add("Vendor")

        For Each Switch As DM.SwitchRow In getInstance.getDM().Switch.Rows
            If FMCSwitchOnly = True Then
                ' With FMCSwitchOnly, switches are skipped only when SupportFMC is null or exactly
                ' "no"; any other value is kept.
                If (Switch.IsSupportFMCNull = True) OrElse (Switch.SupportFMC = "no") Then 'Then switch is not supported.
                    Continue For
                End If
            End If
            dRow = dtblSwitch.NewRow
            ' FullModelName is the sort key below, so the list orders by manufacturer and then
            ' model.
            dRow("FullModelName") = Switch.Manufacturer & " " & Switch.SDS_ModelName
            dRow("Model") = Switch.SDS_ModelName
            dRow("Vendor") = Switch.Manufacturer
            dtblSwitch.Rows.Add(dRow)
        Next
        Dim dwvSwitch = New DataView(dtblSwitch)
        dwvSwitch.Sort = "FullModelName"
        Return dwvSwitch

    End Function

    Public Function getOSbyModel(ByVal Modelname As String) As DataView
        Dim dmPlatFrom As DM.PlatformModelRow = getGaldaLorPlatform(Modelname)
        Dim objectTable As New DataTable
        ' Clone copies only the schema, and ImportRow then adds copies of this model's bindings.
        ' An unknown model leaves dmPlatFrom as Nothing and the view empty.
        objectTable = myDM.BoundPlatformOS.Clone()

        If dmPlatFrom IsNot Nothing Then
            For Each dmRow As DM.BoundPlatformOSRow In dmPlatFrom.GetBoundPlatformOSRows

                objectTable.ImportRow(dmRow)
            Next
        End If

        Dim dv As New DataView(objectTable)
        dv.Sort = "Version Desc"
        Return dv

    End Function

    Public Function getMaxDriveCountForDriveModel(ByVal boundPlatform As DM.BoundPlatformOSRow, driveModel As DM.DriveRow) As Integer
        If boundPlatform Is Nothing Then
            Return 0
        End If
        Try
            ' Bindings match on capacity and type, not on row identity, so different drive models
            ' with equal capacity and type share the limit. Example: two 900 GB SAS bindings with
            ' MaxDrives 240 and 480 give 480.
            Dim maxCount As Object = _
                boundPlatform.GetBoundPlatformOSDriveRows() _
                            .ToList() _
                            .Where(Function(boundDrive) _
                                        boundDrive.DriveRow.MarketingCapacity_GB = driveModel.MarketingCapacity_GB _
                                    AndAlso boundDrive.DriveRow.DriveType = driveModel.DriveType _
                            ).Select(Function(boundDrive) _
                                         boundDrive.MaxDrives _
                            ).Max()

            Return CType(maxCount, Integer)
        Catch
            ' If the query fails, for instance when no binding matches, the platform-wide
            ' MaxDriveCount is used instead.
            Return boundPlatform.MaxDriveCount
        End Try
    End Function


    Public Function getMaxShelfCount(ByVal model As String, ByVal OS As String, ShelfName As String) As Integer


        Dim OSrow As OperatingSystemReleaseRow = TryFindTheMostMatchedONTAPVersionInDM(model, OS)
        If OSrow Is Nothing Then
            Throw New Exception()
        End If

        Dim bpOS As BoundPlatformOSRow = getPlatformOSBindingRow(model, OSrow.Version)

        Try
            ' Shelf names compare case-insensitively, and the largest MaxShelfCount among matching
            ' bindings wins. Any failure returns 0.
            Dim maxCount As Object = bpOS.GetBoundPlatformOSShelfRows() _
                            .Where(Function(boundDrive) _
                                        boundDrive.ShelfRow.ShelfName.ToUpper() = ShelfName.ToUpper() _
                            ).Select(Function(boundShelf) _
                                         boundShelf.MaxShelfCount _
                            ).Max()
            Return CType(maxCount, Integer)
        Catch
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Vey useful function, very important, DO NOT REMOVE!!!!
    ''' </summary>
    ''' <param name="model"></param>
    ''' <param name="ontapVersion"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TryFindTheMostMatchedONTAPVersionInDM(ByVal model As String, ByVal ontapVersion As String) As DM.OperatingSystemReleaseRow
        ' An unknown model name passes Nothing into the overload, which then throws.
        Return TryFindTheMostMatchedONTAPVersionInDM(getGaldaLorPlatform(model), ontapVersion)
    End Function

    ''' <summary>
    ''' Vey useful function, very important, DO NOT REMOVE!!!!
    ''' </summary>
    ''' <param name="platform"></param>
    ''' <param name="ontapVersion"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TryFindTheMostMatchedONTAPVersionInDM(ByVal platform As DM.PlatformModelRow, ByVal ontapVersion As String) As DM.OperatingSystemReleaseRow



        Dim bindingRows = platform.GetBoundPlatformOSRows

        ' Drops one character from the end on each pass until an exact binding exists. Example:
        ' "8.1.2P3" tries "8.1.2P3", then "8.1.2P", then "8.1.2", and so on. An empty string
        ' returns Nothing at once, and a version with no matching prefix also ends as Nothing.
        While ontapVersion.Length <> 0
            Dim PlatformOSBindingRow As DM.BoundPlatformOSRow = getInstance.getPlatformOSBindingRow(platform, ontapVersion)
            If PlatformOSBindingRow IsNot Nothing Then
                Return PlatformOSBindingRow.OperatingSystemReleaseRow
            End If
            ontapVersion = ontapVersion.Remove(ontapVersion.Length - 1)
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Get port calculation factor. ClusterMode - 2. NonClusterMode - 1
    ''' </summary>
    ''' <param name="DMPlatformMode"></param>
    ''' <returns>2, if clustered. 1 , otherwise.</returns>
    ''' <remarks></remarks>
    Public Function GetPortCalculationFactor(ByVal DMPlatformMode As DM.PlatformModelRow) As Integer
        ' Only the exact value "yes" counts as clustered; anything else gives the factor 1.
        Return IIf(DMPlatformMode.IsClustered = "yes", 2, 1)

    End Function

End Class
