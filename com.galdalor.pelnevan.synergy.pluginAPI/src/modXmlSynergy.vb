Imports System.Globalization
Imports GaldaLor.Synergy.Data
Imports com.galdalor.pelnevan.synergy.common

Namespace Global.com.galdalor.pelnevan.synergy.database

    ''' <summary>
    ''' The hardware catalogue as the XML tree the plug-ins' XML paths read: vendors hold operating
    ''' systems, which hold platforms, which hold disk drives. Each node has a "text" child (its name)
    ''' and one child element per specification ("nodeInterface", "nodeMarketingCapacity"...). The tree
    ''' is built from the shared catalogue (LazyDataManagerLoader) on first use.
    ''' </summary>
    Public Module modXmlSynergy

        Private xmlSynergy As XmlDocument

        ''' <summary>
        ''' The catalogue as XML; bReload builds it again.
        ''' </summary>
        Public Function GetSynergyXML(ByVal bReload As Boolean) As XmlDocument
            If xmlSynergy Is Nothing OrElse bReload Then
                Dim doc As New XmlDocument
                Dim root As XmlNode = doc.AppendChild(doc.CreateElement("nodeSynergy"))
                For Each vendor As DM.VendorRow In LazyDataManagerLoader.DataManager.Vendor
                    Dim xVendor As XmlNode = addNode(root, "nodeVendor", vendor.Name, True)
                    Dim xOsRoot As XmlNode = xVendor.AppendChild(doc.CreateElement("nodeOperatingSystemRoot"))
                    For Each os As KeyValuePair(Of String, DM.OperatingSystemReleaseRow) In vendor.OperatingSystemReleases
                        Dim xOs As XmlNode = addNode(xOsRoot, "nodeOperatingSystem", os.Key, True)
                        Dim xPlatformRoot As XmlNode = xOs.AppendChild(doc.CreateElement("nodeHardwareRoot")).AppendChild(doc.CreateElement("nodePlatformRoot"))
                        For Each platform As DM.BoundPlatformOSRow In os.Value.GetBoundPlatformOSRows()
                            Dim xPlatform As XmlNode = addNode(xPlatformRoot, "nodePlatform", platform.PlatformModelRow.Name, True)
                            If Not platform.IsMaxDriveCountNull() Then addNode(xPlatform, "nodeMaximumDiskDrivesforthisPlatform", platform.MaxDriveCount)
                            If Not platform.IsMaxRawCapacity_GBNull() Then addNode(xPlatform, "nodeMaximumCapacityforthisPlatform", platform.MaxRawCapacity_GB / 1000)
                            Dim xDriveRoot As XmlNode = xPlatform.AppendChild(doc.CreateElement("nodePlatformDiskDrivesRoot"))
                            For Each bound As DM.BoundPlatformOSDriveRow In platform.GetBoundPlatformOSDriveRows()
                                Dim xDrive As XmlNode = addNode(xDriveRoot, "nodeDiskDrive", bound.DriveRow.PartNumber, True)
                                addNode(xDrive, "nodeInterface", bound.DriveRow.DriveType)
                                addNode(xDrive, "nodeMarketingCapacity", bound.DriveRow.MarketingCapacity_GB)
                                addNode(xDrive, "nodeRightSizedCapacity", bound.DriveRow.RightSizedCapacity_KiB * 1.024D / 1000000)
                                addNode(xDrive, "nodeRPM", bound.DriveRow.DriveSpeed)
                                addNode(xDrive, "nodeMaximumDiskDrivesforthisPlatform", bound.MaxDrives)
                            Next
                        Next
                    Next
                Next
                xmlSynergy = doc
            End If
            Return xmlSynergy
        End Function

        ''' <summary>
        ''' Adds the element strName under parent: with bNamed a node whose "text" child holds the value,
        ''' otherwise a specification holding the value itself.
        ''' </summary>
        Private Function addNode(ByVal parent As XmlNode, ByVal strName As String, ByVal value As Object, Optional ByVal bNamed As Boolean = False) As XmlNode
            Dim node As XmlNode = parent.AppendChild(parent.OwnerDocument.CreateElement(strName))
            Dim target As XmlNode = If(bNamed, node.AppendChild(parent.OwnerDocument.CreateElement("text")), node)
            target.InnerText = Convert.ToString(value, CultureInfo.InvariantCulture)
            Return node
        End Function

        ''' <summary>
        ''' Names the hardware data the plug-ins size from, for the Database Source of their results.
        ''' </summary>
        Public Function GetSynergyXmlContext() As String
            Return GetType(DM).Assembly.GetName().Name & " " & GetType(DM).Assembly.GetName().Version.ToString()
        End Function

        Public Function GetVendors(ByVal doc As XmlDocument) As XmlNodeList
            Return doc.SelectNodes("nodeSynergy/nodeVendor")
        End Function

        Public Function GetVendorOperatingSystems(ByVal vendor As XmlNode) As XmlNodeList
            Return vendor.SelectNodes("nodeOperatingSystemRoot/nodeOperatingSystem")
        End Function

        Public Function GetOperatingSystemPlatforms(ByVal os As XmlNode) As XmlNodeList
            Return os.SelectNodes("nodeHardwareRoot/nodePlatformRoot/nodePlatform")
        End Function

        ''' <summary>
        ''' The platform of that name under the operating system; Nothing when either is missing.
        ''' </summary>
        Public Function GetOperatingSystemPlatform(ByVal os As XmlNode, ByVal strPlatform As String) As XmlNode
            If os Is Nothing OrElse strPlatform Is Nothing Then Return Nothing
            Return GetOperatingSystemPlatforms(os).Cast(Of XmlNode)().FirstOrDefault(Function(p) modXmlUtil.Get_Child_Element_Text(p, "text", False) = strPlatform)
        End Function

        Public Function GetOperatingSystemPlatform(ByVal os As XmlNode, ByVal platform As XmlNode) As XmlNode
            Return GetOperatingSystemPlatform(os, modXmlUtil.Get_Child_Element_Text(platform, "text", False))
        End Function

        Public Function GetPlatformDiskDrives(ByVal platform As XmlNode) As XmlNodeList
            Return platform.SelectNodes("nodePlatformDiskDrivesRoot/nodeDiskDrive")
        End Function

        Public Function GetPlatformVendor(ByVal platform As XmlNode) As XmlNode
            Return platform.SelectSingleNode("ancestor::nodeVendor")
        End Function

        Public Function GetDriveVendor(ByVal drive As XmlNode) As XmlNode
            Return drive.SelectSingleNode("ancestor::nodeVendor")
        End Function

        Public Function GetDrivePlatform(ByVal drive As XmlNode) As XmlNode
            Return drive.SelectSingleNode("ancestor::nodePlatform")
        End Function

        ''' <summary>
        ''' The text of the platform's (or drive's) specification; Nothing when it has none.
        ''' </summary>
        Public Function GetPlatformSpecValue(ByVal platform As XmlNode, ByVal strSpec As String) As String
            Return modXmlUtil.Get_Child_Element_Text(platform, strSpec, True)
        End Function

        Public Function GetPlatformSpecIntValue(ByVal platform As XmlNode, ByVal strSpec As String, ByVal nDefault As Integer) As Integer
            Return CInt(GetPlatformSpecDoubleValue(platform, strSpec, nDefault))
        End Function

        ''' <summary>
        ''' The specification as a number; nDefault when it is missing or no number.
        ''' </summary>
        Public Function GetPlatformSpecDoubleValue(ByVal platform As XmlNode, ByVal strSpec As String, ByVal nDefault As Double) As Double
            Dim value As Double
            Return If(Double.TryParse(GetPlatformSpecValue(platform, strSpec), NumberStyles.Float, CultureInfo.InvariantCulture, value), value, nDefault)
        End Function

        Public Function GetDriveSpecValue(ByVal drive As XmlNode, ByVal strSpec As String) As String
            Return GetPlatformSpecValue(drive, strSpec)
        End Function

        Public Function GetDriveSpecIntValue(ByVal drive As XmlNode, ByVal strSpec As String, ByVal nDefault As Integer) As Integer
            Return GetPlatformSpecIntValue(drive, strSpec, nDefault)
        End Function

        Public Function GetDriveSpecDoubleValue(ByVal drive As XmlNode, ByVal strSpec As String, ByVal nDefault As Double) As Double
            Return GetPlatformSpecDoubleValue(drive, strSpec, nDefault)
        End Function

        ''' <summary>
        ''' The XML node of the selected SynergyDataItem; Nothing when none is selected.
        ''' </summary>
        Public Function GetSelectedXmlNode(ByVal list As ListBox) As XmlNode
            Return selectedNode(list.SelectedItem)
        End Function

        Public Function GetSelectedXmlNode(ByVal list As ComboBox) As XmlNode
            Return selectedNode(list.SelectedItem)
        End Function

        Private Function selectedNode(ByVal item As Object) As XmlNode
            Dim dataItem As SynergyDataItem = TryCast(item, SynergyDataItem)
            Return If(dataItem Is Nothing, Nothing, TryCast(dataItem.GetNode(), XmlNode))
        End Function

    End Module

End Namespace
