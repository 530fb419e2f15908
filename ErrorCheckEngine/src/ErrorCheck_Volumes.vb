Module ErrorCheck_Volumes
    ''' <summary>
    ''' For each flexvol, imported ones included, compares the content size with the usable size
    ''' when autosize is off, and flags a zero size. Overflow on an imported volume is a Warning
    ''' unless IsUpdateAfterImport finds new qtrees or LUNs inside it.
    ''' </summary>
    Friend Sub Check_Volumes(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim Details As String
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim sNodeIDENT As String
        Dim sSev As String ' Severity : Error or Warning
        Dim sType As String
        Dim nWAFLContentSize As Double
        Dim nWAFLContentResSize As Double
        Dim nFlexSize As Double

        ' Check Volume Availability
        For Each drVolume As CalreRix.FilerDataSet.FlexVolRow In FilerDS.FlexVol
            ' If this is an object that was imported from ASUP data, don't throw errors on a non-fully configured
            ' existing object because the customer has indicated that is OK.
            ' However, we must still run checks against objects that are loaded from the Synergy DB (so if they have
            ' loaded ASUPs, their updates are being checked, while retaining incremental configuration flaws.

            ' Existing objects are not skipped here, so the available volume size can still be compared
            ' to the existing volume content sizes, to pick up anything naughty done after import.

            sNodeIDENT = DBH.GetHostnamebyFilerID(drVolume.FilerID)
            sType = "Flexvol"

            sSev = If(drVolume.ExistingObject, "Warning", "Error")
            Details = IIf(drVolume.ExistingObject, "(ASUP Imported)", "")

            nWAFLContentResSize = 0
            nWAFLContentSize = 0

                ' Calculate the reserve based on the fract res of each lun
                nWAFLContentSize = DBH.GetVolumeSubContainerSize_MB(drVolume.FlexVolID, drVolume.FractionalReserve, True)
                ' Both sizes come from the same helper in MB and differ only in the final flag.
                ' The first is tested first, and its overflow takes sSev. The second is tested
                ' only if the first fits, and its overflow is always a Warning.
                nWAFLContentResSize = DBH.GetVolumeSubContainerSize_MB(drVolume.FlexVolID, drVolume.FractionalReserve, False)

            ' Autosize volumes skip the capacity comparison entirely.
            If drVolume.AutoSize = False Then
                Dim nSize As Double = CalreRix.WAFL.ConvertSize(drVolume.Size, drVolume.Unit, "MB")
                ' SnapReserve is treated as a fraction. For example, 1000 MB with SnapReserve 0.2
                ' gives 800 MB usable, so 850 MB of content overflows.
                Dim nUSize As Double = CDbl(nSize * CDbl(1 - drVolume.SnapReserve))
                If nWAFLContentSize > nUSize Then
                    ' On an imported volume, a new qtree or LUN inside it raises the overflow from
                    ' Warning to Error. sSev is reset on the next iteration.
                    If drVolume.ExistingObject AndAlso IsUpdateAfterImport(drVolume) Then sSev = "Error"
                    Details = "The contents of Flexvol " & drVolume.Name & " exceed the usable size of the volume."
                    ErrDS.List.AddListRow(drVolume.FlexVolID, Details, sNodeIDENT, sType, drVolume.Name, sSev)
                ElseIf nWAFLContentResSize > nUSize Then
                    Details = "The contents of Flexvol " & drVolume.Name & " exceed the usable size of the volume."
                    ErrDS.List.AddListRow(drVolume.FlexVolID, Details, sNodeIDENT, sType, drVolume.Name, "Warning")
                End If
            End If

            ' A zero size is always a Warning. With autosize off, its usable size is also 0, so
            ' any content adds an overflow row as well.
            If drVolume.Size = 0 Then
                Details = "Flexvol " & drVolume.Name & " is 0 " & drVolume.Unit
                ErrDS.List.AddListRow(drVolume.FlexVolID, Details, sNodeIDENT, sType, drVolume.Name, "Warning")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first new object found: a new qtree, a new LUN in an existing qtree, or
    ''' a new LUN attached directly to the volume. If none is found, it falls through to the Boolean
    ''' default, False.
    ''' </summary>
    Private Function IsUpdateAfterImport(ByVal drVolume As CalreRix.FilerDataSet.FlexVolRow) As Boolean
        For Each drQtree As CalreRix.FilerDataSet.QtreeRow In drVolume.GetQtreeRows
            ' Check if the qtree itself is new
            If drQtree.ExistingObject = False Then
                Return True
            Else
                ' Check if the existing qtree has any new LUNs defined
                For Each drLUN As CalreRix.FilerDataSet.LUNRow In drQtree.GetLUNRows
                    If drLUN.ExistingObject = False Then
                        Return True
                    End If
                Next
            End If
        Next
        ' Check for new LUNs
        For Each drLUN As CalreRix.FilerDataSet.LUNRow In drVolume.GetLUNRows
            ' These are LUNs attached to the volume itself rather than reached through a qtree.
            If drLUN.ExistingObject = False Then
                Return True
            End If
        Next
    End Function

End Module
