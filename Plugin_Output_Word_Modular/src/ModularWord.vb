Imports CalreRix.SDS_Globals
Imports CalreRix
Imports Aspose.Words
Imports Aspose.Words.Drawing
Imports Aspose.Words.Tables
Imports Aspose.Words.Properties
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Turns the project's FilerDataSet into a single merged report. AddViews first adds derived,
''' filtered and sometimes sorted tables to the data set. OpenAndPopulateTemplate then mail-merges
''' each module template against the whole data set and joins the results through AppendDocument. It
''' fills custom properties, updates fields and calls CycleBookmarks to drop bookmarked content
''' whose matching table is empty. RemoveViews runs in a Finally block so every added table is taken
''' back out, because MakeView adds tables by name and a table left behind would collide on the next
''' run. Module-level sdsProject must be set before PopulateCustomProperties is called.
''' </summary>
Public Module ModularWord
    ''' <summary>
    ''' Read only by PopulateCustomProperties, while OpenAndPopulateTemplate merges its own project
    ''' parameter, so both must refer to the same project or the properties describe a different
    ''' project than the merged tables.
    ''' </summary>
    Public sdsProject As SDSProject
    ''' <summary>
    ''' When True, AddViews passes sort strings so rows in the copied views are ordered by
    ''' controller and name; the default False keeps the source tables' row order.
    ''' </summary>
    Public IsSorted As Boolean = False

    Public Sub PopulateCustomProperties(ByVal doc As Document)
        ' The document's own property collection, so every value set below goes straight into the
        ' file that is later saved.
        Dim CustomProps As CustomDocumentProperties = doc.CustomDocumentProperties()
        Dim MyFilerDS As FilerDataSet = sdsProject.FilerDS

        Dim expProjFilerRow As FilerDataSet.ProjectRow = Nothing

        ' Only a single Project row is used; zero or several rows leave expProjFilerRow as
        ' Nothing, and the ElseIf branch below is then skipped.
        If MyFilerDS.Project.Rows.Count = 1 Then
            expProjFilerRow = DirectCast(MyFilerDS.Project.Rows(0), FilerDataSet.ProjectRow)
        End If

        'Add the customer name and project name.
        SetCustomPropertiesValue(CustomProps, "_CustomerName", sdsProject.CustomerName)
        SetCustomPropertiesValue(CustomProps, "_ProjectName", sdsProject.ProjectName)

        ' Portfolio project data takes precedence over the filer Project row; Author and
        ' _ConsultantName are only set from the filer row.
        If sdsProject.MPProject IsNot Nothing Then
            ' Only the customer's first address is used, and _Customer_Location is not set at all
            ' when the customer has no addresses.
            If sdsProject.MPProject.Customer.Addresses.Count > 0 Then
                Dim custAddress As GaldaLor.Synergy.MyPortfolio.Model.Address = sdsProject.MPProject.Customer.Addresses.First()

                ' Parts are joined with fixed separators, so an empty part still leaves its
                ' spaces: Street1 "1 Main", Street2 "", City "Oslo", Country "NO", PostalCode
                ' "0150" gives "1 Main  Oslo, NO 0150".
                Dim customerLocation As String = String.Format("{0} {1} {2}, {3} {4}", custAddress.Street1, custAddress.Street2, custAddress.City, custAddress.Country, custAddress.PostalCode)

                SetCustomPropertiesValue(CustomProps, "_Customer_Location", customerLocation)
            End If
            SetCustomPropertiesValue(CustomProps, "_DocumentVersion", "1.0")

            SetCustomPropertiesValue(CustomProps, "_EngagementSummary", sdsProject.MPProject.Notes)
        ElseIf expProjFilerRow IsNot Nothing Then
            SetCustomPropertiesValue(CustomProps, "_Customer_Location", expProjFilerRow.CompanyAddress)
            SetCustomPropertiesValue(CustomProps, "Author", expProjFilerRow.ConsultantName)
            SetCustomPropertiesValue(CustomProps, "_ConsultantName", expProjFilerRow.ConsultantName)
            SetCustomPropertiesValue(CustomProps, "_DocumentVersion", "1.0")

            SetCustomPropertiesValue(CustomProps, "_EngagementSummary", expProjFilerRow.EngagementSummary)
        End If

        Dim myQuestionaireRow As FilerDataSet.RDS_QuestionaireRow

        ' Runs after the fixed properties, so a questionnaire Tag equal to one of their names,
        ' such as "_ProjectName", overwrites that value; rows with a null Value are skipped and
        ' leave any earlier value in place.
        For Each myQuestionaireRow In MyFilerDS.RDS_Questionaire
            If Not myQuestionaireRow.IsValueNull Then
                SetCustomPropertiesValue(CustomProps, myQuestionaireRow.Tag, myQuestionaireRow.Value)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the stopwatch time in milliseconds. Errors are reported in message boxes rather than
    ''' thrown, so the caller receives a time even when nothing was saved.
    ''' </summary>
    Public Function OpenAndPopulateTemplate(ByVal project As SDSProject, ByVal ModuleDocList As List(Of String)) As Long
        Dim FilerDS As FilerDataSet = project.FilerDS
        'set save folder
        Dim saveDir As String
        Dim strFilePath As String
        Dim sw As Stopwatch = New Stopwatch()
        Try
            ' Must run before the merge, because ExecuteWithRegions fills each mail-merge region
            ' from the DataTable of the same name, and these derived tables exist only after this
            ' call.
            AddViews(FilerDS)
            Dim js1Time As Long = 0
            ' The path to the documents directory.
            Dim dataDir As String = ASPEN_Util.GetPluginDirectory() + "\DocumentModules"
            sw.Start()
            'Load the Mail Merge template including the section with segments.
            Dim nList As NodeList
            Dim nodeColl As NodeCollection
            Dim dbPopulate As Long = 0
            Dim i As Long = 0
            Dim doc As Document = Nothing
            ' Templates are opened and merged in list order, which sets the order of their content
            ' in the report. An empty list leaves doc as Nothing, so the next step throws and the
            ' general error message is shown.
            For Each module_doc As String In ModuleDocList
                Dim module_doc2 = New Document(module_doc)
                ' Each module is merged against the full data set before it is joined, so regions
                ' in any module can use any table, including the added views.
                module_doc2.MailMerge.ExecuteWithRegions(FilerDS)
                ' doc is passed ByRef: the first merged module becomes the destination document
                ' itself, and later modules are appended to it.
                AppendDocument(doc, module_doc2)
            Next

            nodeColl = doc.GetChildNodes(Aspose.Words.NodeType.Paragraph, True)
            ' The XPath expression selects FieldStart nodes at any depth, including those inside
            ' tables.
            nList = doc.SelectNodes("//FieldStart")

            ' Only table-of-contents fields are updated in this pass; the whole document's fields
            ' are updated again after the custom properties are filled.
            For Each field As Fields.FieldStart In nList
                If field.FieldType = Fields.FieldType.FieldTOC Then
                    field.Range.UpdateFields()
                End If
            Next

            'Save the output to the disk.
            saveDir = ASPEN_Util.GenerateSaveDirStandAlone(project.CustomerName, project.ProjectName) & "Word Doc\"
            ' The report always uses the fixed name RDSPlus_Doc.doc inside a "Word Doc" subfolder
            ' of the project's save directory; Aspose.Words picks the save format from the .doc
            ' extension.
            strFilePath = saveDir & "RDSPlus_Doc.doc"

            ' The folder is created before the existence check and the Save call, which both use
            ' this fixed path.
            If Not IO.Directory.Exists(saveDir) Then
                IO.Directory.CreateDirectory(saveDir)
            End If

            'Populate custom properties based on project data
            PopulateCustomProperties(doc)


            'set field values
            doc.Range.UpdateFields()
            ' Runs while the derived views still exist, since RemoveViews only runs in Finally, so
            ' empty views can still be matched to bookmark names.
            CycleBookmarks(doc, FilerDS)

            ' The elapsed time is read before saving and shown in seconds: 2500 ms is shown as
            ' 2.5.
            MsgBox("The Word Document Output has completed." + vbLf + "Time: " + CStr(sw.ElapsedMilliseconds / 1000) + " seconds." + vbLf + "Output is in: " + saveDir)
            If File.Exists(strFilePath) Then
                ' Yes overwrites the existing file. No opens a save dialog; cancelling that dialog
                ' saves nothing, but Explorer still opens the original folder.
                If MsgBox("This folder already contains a file named RDSPlus_Doc.doc." + vbCrLf + "Would you like to replace the existing file", MsgBoxStyle.YesNo, "Confirm file replace") = MsgBoxResult.Yes Then
                    doc.Save(strFilePath)
                Else
                    Dim mySaveFileDialog As SaveFileDialog = New SaveFileDialog()
                    mySaveFileDialog.FileName = "RDSPlus_Doc.doc"
                    mySaveFileDialog.Filter = "Word document (*.doc)|*.doc"
                    If mySaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        doc.Save(mySaveFileDialog.FileName)
                        ' Keeps only the folder part of the chosen path, so Explorer opens where
                        ' the file was actually saved: a path ending in \Out\Report.doc gives one
                        ' ending in \Out.
                        saveDir = mySaveFileDialog.FileName.Substring(0, mySaveFileDialog.FileName.LastIndexOf("\"))
                    End If
                End If

            Else
                doc.Save(strFilePath)
            End If
            ' The folder is quoted (it has a space) without its trailing backslash, which would
            ' otherwise escape the closing quote, as the Visio output does.
            Process.Start("explorer.exe", """" & saveDir.TrimEnd("\"c) & """")

        Catch ie As IO.IOException
            ' Any IOException, including one from creating the folder, receives this same message
            ' about the file being open.
            MsgBox("Cannot save document because another process (probably Microsoft Word) already has this file open.", MsgBoxStyle.Exclamation, "Output Error")
        Catch Ex As Exception
            MsgBox("The system cannot produce the output. Please try again. If the problem persists, please contact Synergy support team.", MsgBoxStyle.OkOnly, "Error")
        Finally
            ' Runs on success and on failure, so the shared FilerDataSet always returns to its own
            ' tables and the next call can add the same view names again.
            RemoveViews(FilerDS)
        End Try

        ' The stopwatch is never stopped, so the returned time also includes the time spent in the
        ' message boxes and the save dialog.
        OpenAndPopulateTemplate = sw.ElapsedMilliseconds

    End Function

    ''' <summary>
    ''' Removes each bookmark, together with its content, whose name matches a table in fds that has
    ''' zero rows. Names starting with "_" (such as Word's hidden _Toc bookmarks) are always kept,
    ''' and so are names that match no table.
    ''' </summary>
    Public Sub CycleBookmarks(ByVal myDoc As Document, ByVal fds As FilerDataSet)
        Dim noMissedFieldFlag As Boolean = True
        Dim bm As Bookmark
        Dim bm2 As Bookmark
        ' Each bookmark whose name does not start with "_" runs the inner pass over all of the
        ' document's bookmarks.
        For Each bm In myDoc.Range.Bookmarks
            If Left(bm.Name, 1) = "_" Then
            Else

                For Each bm2 In myDoc.Range.Bookmarks
                    If Left(bm2.Name, 1) = "_" Then
                    ElseIf Not fds.Tables(bm2.Name) Is Nothing AndAlso fds.Tables(bm2.Name).Rows.Count = 0 Then
                        Try
                            ' Exceptions from the removal are swallowed, so one bookmark that
                            ' fails does not stop the rest of the pass.
                            Bookmarks.RemoveBookmarkWithContent(bm2)
                        Catch ex As Exception
                        End Try

                    End If
                Next
                noMissedFieldFlag = False
            End If
        Next

    End Sub

    ' Sets Value(s) in the Custom Properties of the word document
    Public Sub SetCustomPropertiesValue(ByVal props As CustomDocumentProperties, ByVal name As String, ByVal value As String)
        ' Nothing becomes an empty string, so a string property is always written even when the
        ' project field is missing.
        If value Is Nothing Then
            value = ""
        End If
        'If exists value, set the new value
        If props.Contains(name) Then
            ' An existing property, for example one already defined in the first template, has its
            ' value replaced instead of being added a second time.
            props(name).Value = value
        Else
            'if not, create a new property
            props.Add(name, value)
        End If
    End Sub

    ' Adds Value(s) to the Custom Properties of the word document

    Public Sub AddCustomPropertiesValue(ByVal props As CustomDocumentProperties, ByVal name As String, ByVal value As String)
        'If exists value, set the new value
        If props.Contains(name) Then
            ' Same steps as SetCustomPropertiesValue, except that a Nothing value is passed on
            ' unchanged.
            props(name).Value = value
            'if not, create a new property
        Else
            props.Add(name, value)
        End If
    End Sub

    ' Links and appends the word Document 
    Public Sub AppendDocument(ByRef destDoc As Document, ByVal srcDoc As Document)
        ' The first module becomes the destination itself, so its page setup, styles and custom
        ' properties are the ones the report keeps.
        If destDoc Is Nothing Then
            destDoc = srcDoc
        Else
            Dim newSect As Section

            ' A source whose file name ends in "_Last_Page.doc" (a case-sensitive match) has only
            ' its first section imported, and that section is added as a separate section at the
            ' end.
            If srcDoc.OriginalFileName.EndsWith("_Last_Page.doc") Then
                newSect = DirectCast(destDoc.ImportNode(srcDoc.Sections(0), True), Section)
                destDoc.AppendChild(newSect)
            Else
                For Each sourcesection As Section In srcDoc.Sections
                    ' UseDestinationStyles makes imported text take the report's style definitions
                    ' wherever style names match.
                    newSect = DirectCast(destDoc.ImportNode(sourcesection, True, ImportFormatMode.UseDestinationStyles), Section)
                    'if it is the first section, need to append the content from the original section.
                    'if it is the second setion, use destdoc.appendchild.
                    ' the section change will automatically do. Inside word context.
                    If sourcesection.Equals(srcDoc.FirstSection) Then
                        Dim node As Paragraph = destDoc.LastSection.Body.LastParagraph
                        destDoc.LastSection.AppendContent(newSect)
                    Else

                        destDoc.AppendChild(newSect)
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Add needed views
    ''' </summary>
    ''' <param name="FilerDS"></param>
    ''' <remarks></remarks>
    Public Sub AddViews(ByVal FilerDS As FilerDataSet)
        ' Used below to build SAN aliases and to look up host names, volume names, service
        ' accounts and aggregate disk counts from the same data set.
        Dim DBH As New DBHelper(FilerDS)

        '**** Filer
        If IsSorted Then
            ' Sort strings name columns of the source table; DataView.Sort throws if a listed
            ' column does not exist.
            MakeView(FilerDS, FilerDS.FlexVol, "", "FlexVolView", "expController, expAggregate, Name")
            MakeView(FilerDS, FilerDS.Qtree, "", "QTreeView", "expController, expVolume, Name")

            MakeView(FilerDS, FilerDS.NetworkInterface, "", "NetworkInterfaceView", "expController, Name")
            MakeView(FilerDS, FilerDS.VIF, "", "VIFView", "expController, Name")
        Else
            MakeView(FilerDS, FilerDS.FlexVol, "", "FlexVolView")
            MakeView(FilerDS, FilerDS.Qtree, "", "QTreeView")

            MakeView(FilerDS, FilerDS.NetworkInterface, "", "NetworkInterfaceView")
            MakeView(FilerDS, FilerDS.VIF, "", "VIFView")
        End If

        If IsSorted Then
            ' Each preset view is a copy of only those LUN rows whose PresetValue matches exactly,
            ' so SDW and SDW_Cluster LUNs land in separate tables.
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDW'", "SDW_LUN", "expController, expFlexVol, expQTree, Name")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'iGroup'", "iGroup_LUN", "expController, expFullPath")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDU'", "SDU_LUN", "expController, expFlexVol, expQTree, Name")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDW_Cluster'", "SDW_Cluster_LUN", "expController, expFlexVol, expQTree, Name")
        Else
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDW'", "SDW_LUN")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'iGroup'", "iGroup_LUN")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDU'", "SDU_LUN")
            MakeView(FilerDS, FilerDS.LUN, "PresetValue = 'SDW_Cluster'", "SDW_Cluster_LUN")
        End If

        MakeView(FilerDS, FilerDS.FilerPort, "PortType = 'FC'", "FCPort")
        ' Same FC port rows as FCPort, narrowed further to ports whose PortMode is Target.
        MakeView(FilerDS, FilerDS.FilerPort, "PortType = 'FC' AND PortMode = 'Target'", "FCPortTarget")
        MakeView(FilerDS, FilerDS.Aggregate, "SyncMirrored = True", "AggregateMirrored")
        MakeView(FilerDS, FilerDS.StorageSystem, "FabricMetroCluster = True", "FMCSystems")
        ' Four identical, unfiltered copies of SnapMirror under different names, so each template
        ' region has its own table to merge.
        MakeView(FilerDS, FilerDS.SnapMirror, "", "ExchangeSnapMirror")
        MakeView(FilerDS, FilerDS.SnapMirror, "", "ExchangeLCRSnapMirror")
        MakeView(FilerDS, FilerDS.SnapMirror, "", "OracleSnapMirror")
        MakeView(FilerDS, FilerDS.SnapMirror, "", "SQLSnapMirror")

        ' Exchange views use an exact name match so that "Exchange" does not also catch "Exchange
        ' CCR" or "Exchange LCR". The others use a substring match, so an application named "Prod
        ' SQLServer" is included in the SQLServer views.
        MakeViewByApplication(FilerDS, FilerDS.LUN, "Exchange", "Exchange_LUNs", False)
        MakeViewByApplication(FilerDS, FilerDS.LUN, "Exchange CCR", "ExchangeCCR_LUNs", False)
        MakeViewByApplication(FilerDS, FilerDS.LUN, "Exchange LCR", "ExchangeLCR_LUNs", False)
        MakeViewByApplication(FilerDS, FilerDS.LUN, "SQLServer", "SQLServer_LUNs")
        MakeViewByApplication(FilerDS, FilerDS.LUN, "VMWare", "VMWare_LUNs")
        MakeViewByApplication(FilerDS, FilerDS.LUN, "Oracle", "Oracle_LUNs")

        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "Exchange", "Exchange_FlexVol", False)
        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "Exchange CCR", "ExchangeCCR_FlexVol", False)
        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "Exchange LCR", "ExchangeLCR_FlexVol", False)
        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "SQLServer", "SQLServer_FlexVol")
        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "VMWare", "VMWare_FlexVol")
        MakeViewByApplication(FilerDS, FilerDS.FlexVol, "Oracle", "Oracle_FlexVol")

        Dim countInt As Long

        '*** Add RawSize to DiskAllocation for display
        For Each myDiskAllocationRow As FilerDataSet.DiskAllocationRow In FilerDS.DiskAllocation
            ' RawSize is filled in the source rows before DiskAllocation2 is copied, so the copy
            ' includes it; AcceptChanges stops the derived value from leaving the row marked
            ' Modified.
            myDiskAllocationRow.RawSize = WAFL.CalculateRAWGBSize(myDiskAllocationRow.DisksAssigned, myDiskAllocationRow.DiskType, FilerDS)
            DirectCast(myDiskAllocationRow, DataRow).AcceptChanges()
        Next
        If IsSorted Then
            ' Rows whose DisksAllocated is 0 are left out of the view.
            MakeView(FilerDS, FilerDS.DiskAllocation, "DisksAllocated <> 0", "DiskAllocation2", "expController")
        Else
            MakeView(FilerDS, FilerDS.DiskAllocation, "DisksAllocated <> 0", "DiskAllocation2")
        End If

        MakeView(FilerDS, FilerDS.Zone, "", "Zoning1")
        ' The column is added only to the copied table; it holds the zone's member aliases
        ' separated by line feeds.
        FilerDS.Tables("Zoning1").Columns.Add("MemberList", GetType(System.String))
        Dim myZoneDataRowView As DataRow
        Dim myZoningMemberString As String
        Dim myZoningMemberAlias As String
        Dim myZoneMemberCountInt As Long = 0
        Dim myZoneMemberRow As FilerDataSet.ZoneMemberRow
        For Each myZoneDataRowView In FilerDS.Tables("Zoning1").Rows
            myZoningMemberString = ""
            myZoneMemberCountInt = 0

            Try
                ' The filter text is built from the zone's ID, e.g. "ZoneID = 7". Any exception
                ' from the filter or the alias lookups is caught, and the zone keeps whatever
                ' MemberList was built up to that point, possibly empty.
                For Each myZoneMemberRow In FilerDS.ZoneMember.Select("ZoneID = " & myZoneDataRowView("ZoneID"))
                    ' Get all the members, not just the aliased ones.
                    Dim tempType As Integer = myZoneMemberRow.MemberType
                    ' Member types above 15 are passed to CreateSANAlias as 15: 20 becomes 15,
                    ' while 3 is passed unchanged.
                    If 15 < tempType Then
                        tempType = 15
                    End If
                    myZoningMemberAlias = DBH.CreateSANAlias(myZoneMemberRow.MemberID, tempType)
                    ' Members without an alias are skipped, and the counter only counts members
                    ' that were added, so the separator falls only between entries: aliases A and
                    ' B give "A", a line feed, then "B".
                    If myZoningMemberAlias IsNot Nothing Then
                        myZoningMemberString &= IIf(myZoneMemberCountInt > 0, vbLf, "") & myZoningMemberAlias
                        myZoneMemberCountInt += 1
                    End If
                Next
            Catch ex As Exception

            End Try

            myZoneDataRowView("MemberList") = myZoningMemberString
        Next

        MakeView(FilerDS, FilerDS.iGroup, "", "iGroup2")
        FilerDS.Tables("iGroup2").Columns.Add("NodeList", GetType(System.String))
        Dim myiGroupDataRowView As DataRow
        Dim myiGroupNodeString As String = ""
        countInt = 0
        For Each myiGroupDataRowView In FilerDS.Tables("igroup2").Rows
            myiGroupNodeString = ""
            countInt = 0
            For Each myiGroupMemberRow As FilerDataSet.iGroupMemberRow In FilerDS.iGroupMember.Select("iGroupID = " & myiGroupDataRowView("iGroupID"))
                ' Each iGroup's NodeList joins its members' node descriptions with line feeds; an
                ' iGroup with no members gets an empty string.
                myiGroupNodeString &= IIf(countInt > 0, vbLf, "") & myiGroupMemberRow.expNodeDescription
                countInt += 1
            Next
            myiGroupDataRowView("NodeList") = myiGroupNodeString
        Next

        MakeView(FilerDS, FilerDS.CIFSShare, "", "CIFSShare2")
        FilerDS.Tables("CIFSShare2").Columns.Add("ACLList", GetType(System.String))
        Dim mySMBDataRowView As DataRow
        Dim myACLString As String = ""
        For Each mySMBDataRowView In FilerDS.Tables("CIFSShare2").Rows
            myACLString = ""
            countInt = 0
            For Each myACLMemberRow As FilerDataSet.ACLRow In FilerDS.ACL.Select("CIFSShareID = " & mySMBDataRowView("CIFSShareID"))
                ' Each entry is written as the user or group followed by its right in parentheses:
                ' "Everyone" with "Full Control" gives "Everyone(Full Control)".
                myACLString &= IIf(countInt > 0, vbLf, "") & myACLMemberRow.ACLUserGroup & "(" & myACLMemberRow.ACLRight & ")"
                countInt += 1
            Next
            mySMBDataRowView("ACLList") = myACLString
        Next

        'Add all the substrate devices for sdw appplications.
        For Each myRow As FilerDataSet.LUNRow In FilerDS.LUN.Select("PresetValue = 'SDW' OR PresetValue = 'SDW_Cluster'")
            ' Runs after the ACL lists are built, so these extra rows set ACLList directly to a
            ' service account. Each mapped SDW or SDW_Cluster LUN adds one row. Volume "data1"
            ' gives Name "data1$" and path " /vol/data1" with a leading space, and two such LUNs
            ' in one volume give two rows.
            If Not myRow.IsMappedToNull AndAlso myRow.MappedTo <> "" Then
                Dim myCIFSRow As DataRow = FilerDS.Tables("CIFSShare2").NewRow()
                Dim account As String = ""
                myCIFSRow("expController") = DBH.GetHostnamebyFilerID(myRow.FilerID)
                myCIFSRow("expFullPath") = " /vol/" & DBH.GetVolumeNamebyID(myRow.VolumeID)
                myCIFSRow("Name") = DBH.GetVolumeNamebyID(myRow.VolumeID) & "$"
                ' The account comes from a host lookup for SDW and from a cluster-group lookup for
                ' SDW_Cluster.
                If (myRow.PresetValue = "SDW") Then
                    account = DBH.GetSnapDriveServiceAccountByHost(myRow.MappedTo)
                ElseIf (myRow.PresetValue = "SDW_Cluster") Then
                    account = DBH.GetSnapDriveServiceAccountByClusterGroup(myRow.MappedTo)
                End If
                myCIFSRow("ACLList") = account

                FilerDS.Tables("CIFSShare2").Rows.Add(myCIFSRow)
            End If
        Next

        Dim mySpaceCalculator As New SpaceCalculator(FilerDS)
        Dim myAggrSizeRow As FilerDataSet.AggregateRow
        For Each myAggrSizeRow In FilerDS.Aggregate
            ' Usable size is written into the source row as whole GiB text: 1234.6 gives "1235
            ' GiB". This happens before AggregateView is copied so the view shows the formatted
            ' value.
            myAggrSizeRow.UsableSize = String.Format("{0:F0} GiB", mySpaceCalculator.AggrUsableSize(myAggrSizeRow, "GB"))
            DirectCast(myAggrSizeRow, DataRow).AcceptChanges()
        Next

        ' This view is always sorted by controller and name, whatever IsSorted is set to.
        MakeView(FilerDS, FilerDS.Aggregate, "", "AggregateView", "expController,name")
        FilerDS.Tables("AggregateView").Columns.Add("DiskSizeStr", GetType(System.String))
        FilerDS.Tables("AggregateView").Columns.Add("DiskCountStr", GetType(System.String))

        Dim lastAggregateID As Long = -1
        For Each myAggregateRowView As DataRow In FilerDS.Tables("AggregateView").Rows
            Dim myDiskSizeList As New Dictionary(Of String, Integer)
            Dim myDiskSizeStr As String = ""
            Dim myADPString As String = ""
            lastAggregateID = CLng(myAggregateRowView("AggregateID"))
            ' The source aggregate row is looked up again because its RAID group child rows are
            ' reachable only from the source table, not from the copied view row.
            Dim myAggregate As FilerDataSet.AggregateRow = FilerDS.Aggregate.FindByAggregateID(CInt(lastAggregateID))
            If myAggregate.AdvRGLayout = False Then
                ' Column lookups ignore case, so "diskSizeStr" here writes the DiskSizeStr column
                ' added above.
                myAggregateRowView("diskSizeStr") = myAggregate.DiskType
                myAggregateRowView("disks") = myAggregate.Disks
            Else
                For Each myRaidGroup As FilerDataSet.RaidGroupRow In myAggregate.GetRaidGroupRows
                    For Each myRaidGroupDisk As FilerDataSet.RaidGroupDisksRow In myRaidGroup.GetRaidGroupDisksRows
                        If myDiskSizeList.ContainsKey(myRaidGroupDisk.DiskSize) Then
                            myDiskSizeList(myRaidGroupDisk.DiskSize) += myRaidGroupDisk.Disks
                        Else
                            myDiskSizeList.Add(myRaidGroupDisk.DiskSize, CInt(myRaidGroupDisk.Disks))
                        End If
                    Next

                Next
                For Each diskSize As String In myDiskSizeList.Keys
                    myDiskSizeStr &= myDiskSizeList(diskSize) & "@" & diskSize & "  "
                Next

                myAggregateRowView("diskSizeStr") = myDiskSizeStr
                myAggregateRowView("disks") = DBH.getNumberOfdisksInAggregate(lastAggregateID)
                ' RGSize is taken from the last RAID group in the order GetRaidGroupRows returns
                ' them.
                myAggregateRowView("RGSize") = (myAggregate.GetRaidGroupRows(myAggregate.GetRaidGroupRows().Length - 1)).RGSize
            End If


        Next

        MakeView(FilerDS, FilerDS.HBA, "", "HBAView")
    End Sub
    ''' <summary>
    ''' Remove needed views
    ''' </summary>
    ''' <param name="FilerDS"></param>
    ''' <remarks></remarks>
    Public Sub RemoveViews(ByVal FilerDS As FilerDataSet)
        ' Names must match those added by AddViews. RemoveTable skips names that are not present,
        ' so this is still harmless when AddViews stopped partway.
        RemoveTable(FilerDS, "FlexVolView")
        RemoveTable(FilerDS, "QTreeView")
        RemoveTable(FilerDS, "NetworkInterfaceView")
        RemoveTable(FilerDS, "VIFView")
        RemoveTable(FilerDS, "SDW_LUN")
        RemoveTable(FilerDS, "SDU_LUN")
        RemoveTable(FilerDS, "iGroup_LUN")
        RemoveTable(FilerDS, "SDW_Cluster_LUN")
        RemoveTable(FilerDS, "FCPort")
        RemoveTable(FilerDS, "iGroup2")
        RemoveTable(FilerDS, "CIFSShare2")

        RemoveTable(FilerDS, "DiskAllocation2")
        RemoveTable(FilerDS, "Zoning1")
        RemoveTable(FilerDS, "FCPortTarget")
        RemoveTable(FilerDS, "AggregateMirrored")
        RemoveTable(FilerDS, "FMCSystems")

        RemoveTable(FilerDS, "Exchange_LUNs")
        RemoveTable(FilerDS, "ExchangeCCR_LUNs")
        RemoveTable(FilerDS, "ExchangeLCR_LUNs")
        RemoveTable(FilerDS, "SQLServer_LUNs")
        RemoveTable(FilerDS, "VMWare_LUNs")
        RemoveTable(FilerDS, "Oracle_LUNs")

        RemoveTable(FilerDS, "Exchange_FlexVol")
        RemoveTable(FilerDS, "ExchangeCCR_FlexVol")
        RemoveTable(FilerDS, "ExchangeLCR_FlexVol")
        RemoveTable(FilerDS, "SQLServer_FlexVol")
        RemoveTable(FilerDS, "VMWare_FlexVol")
        RemoveTable(FilerDS, "Oracle_FlexVol")
        RemoveTable(FilerDS, "AggregateView")

        RemoveTable(FilerDS, "HBAView")
        RemoveTable(FilerDS, "ExchangeSnapMirror")
        RemoveTable(FilerDS, "ExchangeLCRSnapMirror")
        RemoveTable(FilerDS, "OracleSnapMirror")
        RemoveTable(FilerDS, "SQLSnapMirror")
    End Sub

    ''' <summary>
    ''' Copies the rows that pass RowFilter (an empty filter keeps every row), in sort order, into a
    ''' new table named TableName. The new table is independent of the source, and adding it fails
    ''' if a table of that name is already in the data set.
    ''' </summary>
    Public Sub MakeView(ByVal FilerDS As FilerDataSet, ByVal SrcTable As DataTable, ByVal RowFilter As String, ByVal TableName As String, Optional ByVal SortString As String = Nothing)
        Dim FilterView As New DataView(SrcTable)
        FilterView.RowFilter = RowFilter
        If Not SortString Is Nothing Then FilterView.Sort = SortString

        Dim FilterTable As DataTable = FilterView.ToTable(TableName)
        FilerDS.Tables.Add(FilterTable)
    End Sub

    Public Sub RemoveTable(ByVal FilerDS As FilerDataSet, ByVal TableName As String)
        Dim ReportTable As DataTable = FilerDS.Tables(TableName)
        ' CanRemove returns False for Nothing and for tables still tied to relations or
        ' constraints, so such tables are left in place.
        If FilerDS.Tables.CanRemove(ReportTable) Then
            FilerDS.Tables.Remove(ReportTable)
        End If
    End Sub

    ''' <summary>
    ''' Collects every storage container linked to the matching applications and joins one ID
    ''' condition per link with OR. For example, Oracle linked to FlexVol 12 and Qtree 30 gives the
    ''' LUN filter "VolumeID = 12 OR QtreeID = 30".
    ''' </summary>
    Public Sub MakeViewByApplication(ByVal FilerDS As FilerDataSet, ByVal SrcTable As DataTable, ByVal ApplicationName As String, ByVal TableName As String, Optional ByVal LikeFilter As Boolean = True)
        Dim AppRowView As New DataView(SrcTable)

        Dim RowFilterString As String = Nothing
        Dim AppRows() As FilerDataSet.ApplicationRow
        If LikeFilter Then
            ' The % wildcards on both sides turn this into a substring match on AppName.
            AppRows = DirectCast(FilerDS.Application.Select("AppName LIKE '%" & ApplicationName & "%'"), FilerDataSet.ApplicationRow())
        Else
            AppRows = DirectCast(FilerDS.Application.Select("AppName = '" & ApplicationName & "'"), FilerDataSet.ApplicationRow())

        End If

        If AppRows.Length > 0 Then
            For Each AppRow As FilerDataSet.ApplicationRow In AppRows
                Dim AppStorageRows() As FilerDataSet.ApplicationStorageRow = DirectCast(FilerDS.ApplicationStorage.Select("AppID = " & AppRow.AppID), FilerDataSet.ApplicationStorageRow())

                If AppStorageRows.Length > 0 Then
                    For Each AppStorageRow As FilerDataSet.ApplicationStorageRow In AppStorageRows
                        ' Only LUN and FlexVol source tables add conditions; for other tables the
                        ' filter stays empty and the fallback below applies.
                        Select Case SrcTable.TableName
                            Case "LUN"
                                Select Case AppStorageRow.ContainerType
                                    Case SDS_Globals.NodeType.Aggregate '3
                                        ' For LUN views, an aggregate link expands to every
                                        ' FlexVol in that aggregate: volumes 5 and 6 give
                                        ' "VolumeID = 5 OR VolumeID = 6".
                                        Dim FlexVolRows() As FilerDataSet.FlexVolRow = DirectCast(FilerDS.FlexVol.Select("AggregateID = " & AppStorageRow.ContainerID), FilerDataSet.FlexVolRow())
                                        For Each FlexVolRow As FilerDataSet.FlexVolRow In FlexVolRows
                                            If RowFilterString IsNot Nothing Then
                                                RowFilterString &= " OR "
                                            End If
                                            RowFilterString &= "VolumeID = " & FlexVolRow.FlexVolID
                                        Next

                                    Case SDS_Globals.NodeType.FlexVol '4
                                        Dim LUNRows() As FilerDataSet.LUNRow = DirectCast(FilerDS.LUN.Select("VolumeID = " & AppStorageRow.ContainerID), FilerDataSet.LUNRow())

                                        If RowFilterString IsNot Nothing Then
                                            RowFilterString &= " OR "
                                        End If
                                        RowFilterString &= "VolumeID = " & AppStorageRow.ContainerID
                                    Case SDS_Globals.NodeType.Qtree  '5
                                        Dim LUNRows() As FilerDataSet.LUNRow = DirectCast(FilerDS.LUN.Select("QtreeID = " & AppStorageRow.ContainerID), FilerDataSet.LUNRow())

                                        If RowFilterString IsNot Nothing Then
                                            RowFilterString &= " OR "
                                        End If
                                        RowFilterString &= "QtreeID = " & AppStorageRow.ContainerID
                                    Case SDS_Globals.NodeType.Lun  '6
                                        If RowFilterString IsNot Nothing Then
                                            RowFilterString &= " OR "
                                        End If
                                        RowFilterString &= "LUNID = " & AppStorageRow.ContainerID
                                End Select

                            Case "FlexVol"
                                Select Case AppStorageRow.ContainerType
                                    Case SDS_Globals.NodeType.Aggregate '3
                                        If RowFilterString IsNot Nothing Then
                                            RowFilterString &= " OR "
                                        End If
                                        RowFilterString &= "AggregateID = " & AppStorageRow.ContainerID

                                    Case SDS_Globals.NodeType.FlexVol '4
                                        If RowFilterString IsNot Nothing Then
                                            RowFilterString &= " OR "
                                        End If
                                        RowFilterString &= "FlexVolID = " & AppStorageRow.ContainerID
                                End Select

                            Case "Aggregate"


                            Case "Qtree"

                        End Select

                    Next
                End If
            Next
        End If

        ' Without any matched link, the filter falls back to a condition on ID -1 so the named
        ' table is still added and the template region finds a table to merge.
        If RowFilterString Is Nothing Then
            RowFilterString = "VolumeID = -1"
        End If
        AppRowView.RowFilter = RowFilterString

        ' Unlike MakeView, the copied rows are never sorted.
        Dim AppTable As DataTable = AppRowView.ToTable(TableName)
        FilerDS.Tables.Add(AppTable)
    End Sub
End Module
