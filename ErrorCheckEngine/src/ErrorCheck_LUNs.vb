Imports CalreRix
Module ErrorCheck_LUNs
    ''' <summary>
    ''' Each LUN can add several rows: zero size, missing or unresolved mapping, missing mount
    ''' point, and missing LUN type are checked independently.
    ''' </summary>
    Friend Sub Check_LUNs(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim Details As String
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim sNodeIDENT As String
        Dim sSev As String ' Severity : Error or Warning
        Dim sType As String
        For Each LUN As CalreRix.FilerDataSet.LUNRow In FilerDS.LUN
            ' If this is an object that was imported from ASUP data, don't throw errors on a non-fully configured
            ' existing object because the customer has indicated that is OK.
            ' However, we must still run checks against objects that are loaded from the Synergy DB (so if they have
            ' loaded ASUPs, their updates are being checked, while retaining incremental configuration flaws.
            If LUN.ExistingObject = True Then Continue For
            ' The owning controller's hostname is the node identifier for most rows below.
            sNodeIDENT = DBH.GetHostnamebyFilerID(LUN.FilerID)
            sType = "LUN"
            sSev = If(LUN.ExistingObject, "Warning", "Error")
            Details = IIf(LUN.ExistingObject, "(ASUP Imported)", "")

            ' The message quotes the LUN's own unit, for example "is 0 GB".
            If LUN.Size = 0 Then
                Details = "LUN size for " & LUN.expFullPath & " is 0 " & LUN.Unit
                ErrDS.List.AddListRow(LUN.LUNID, Details, sNodeIDENT, sType, LUN.Name, sSev)
            End If

            ' An unmapped LUN is only reported when Feature_Advanced is on, and then only as a
            ' Warning.
            If LUN.MappedTo = "" Then
                If SDS_Globals.Feature_Advanced Then
                    Details = "LUN " & LUN.expFullPath & " is not mapped to a host or igroup."
                    ErrDS.List.AddListRow(LUN.LUNID, Details, sNodeIDENT, sType, LUN.Name, "Warning")
                End If
            Else
                ' For the SDW preset, MappedTo holds a host name. Each Host row with that name
                ' that has no HBA rows gets a Warning keyed by HostID with type "Host", not by the
                ' LUN. Doubling single quotes keeps a name containing a quote from breaking the
                ' Select filter.
                If LUN.PresetValue = "SDW" Then
                    ' Check to see if there are any HBAs zoned to anything
                    For Each drHost As FilerDataSet.HostRow In FilerDS.Host.Select("Hostname = '" & LUN.MappedTo.Replace("'", "''") & "'")
                        If FilerDS.HBA.Select("HostID = " & drHost.HostID).Length = 0 Then
                            Details = "LUN " & LUN.expFullPath & " is mapped to " & drHost.Hostname & ".  This host has no HBAs defined."
                            ErrDS.List.AddListRow(drHost.HostID, Details, drHost.Hostname, "Host", drHost.Hostname, "Warning")
                        End If
                    Next

                ElseIf LUN.PresetValue = "iGroup" Then
                    ' Check for a matching iGroup by name on this filer
                    If FilerDS.iGroup.Select("Name = '" & LUN.MappedTo.Replace("'", "''") & "' AND FilerID = " & LUN.FilerID).Length = 0 Then
                        ' The iGroup must exist under that name on the same FilerID. The Error row
                        ' takes the controller hostname through FilerRow and uses the full path as
                        ' its object name.
                        Details = "LUN " & LUN.expFullPath & " is mapped to a non-existant iGroup (" & LUN.MappedTo & ") on this controller."
                        ErrDS.List.AddListRow(LUN.LUNID, Details, LUN.FilerRow.Hostname, "LUN", LUN.expFullPath, "Error")
                    End If
                End If
            End If


            ' Make sure it has a drive letter or Mount Point defined
            If LUN.MountPoint = "" Then
                ' A missing mount point only matters for mapped LUNs whose preset is SDW or
                ' SDW_Cluster.
                If LUN.MappedTo <> "" Then
                    If LUN.PresetValue = "SDW" Or LUN.PresetValue = "SDW_Cluster" Then
                        Details = "LUN " & LUN.expFullPath & " does not have a drive letter or VMP assigned."
                        ErrDS.List.AddListRow(LUN.LUNID, Details, sNodeIDENT, sType, LUN.Name, sSev)
                    End If
                End If
            End If

            ' Check to make sure an iGroup LUN has its LUN type filled in.
            If LUN.Type = "" Then
                ' A LUN type is required only for the iGroup preset.
                If LUN.PresetValue = "iGroup" Then
                    Details = "LUN " & LUN.expFullPath & " does not have a LUN type defined."
                    ErrDS.List.AddListRow(LUN.LUNID, Details, sNodeIDENT, sType, LUN.Name, sSev)
                End If
            End If


        Next
    End Sub
End Module
