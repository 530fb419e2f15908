' Runs the design check on the sample design, first as built and then after three edits that
' should each raise one expected entry, and compares the results as plain "kind: description"
' strings. The advanced flag stays on for the whole run. A Finally block resets it because every
' test shares it.
Imports Xunit

''' <summary>Job 3: the design check lists a design's errors and warnings.</summary>
Public Class CheckTests

    ''' <summary>
    ''' Fills the project's error table, then turns each row into its kind and description so the
    ''' assertions can compare strings.
    ''' </summary>
    Private Shared Function Check(ByVal proj As SDSProject) As String()
        ErrorCheckEngine.ErrorCheckEngine.RunErrorCheck(proj.FilerDS, proj.ErrDS, SDS_Globals.Feature_Advanced)
        Return proj.ErrDS.List.Select(Function(r) r.ErrorWarning & ": " & r.Description).ToArray()
    End Function

    <Fact>
    Public Sub CheckListsTheFaultsOfADesignAndNoneOfACleanOne()
        OnUi(Sub()
                 SDS_Globals.Feature_Advanced = True
                 Try
                     Dim proj As SDSProject = NewProject("Acme", "Check")
                     Assert.Empty(Check(proj))

                     Dim ds As FilerDataSet = proj.FilerDS
                     ' At 5000 GB, vol1 is more than the roughly 4288 GB that aggr1 can hold,
                     ' which the model tests work out.
                     ds.FlexVol(0).Size = 5000
                     ' filer1 keeps only 14 disks, and aggr1 takes all 14, so no spare of that
                     ' type is left.
                     ds.DiskAllocation.Single(Function(d) d.FilerID = ds.Aggregate(0).FilerID).DisksAssigned = 14
                     Dim shelf As FilerDataSet.DiskShelfRow = ds.DiskShelf.NewDiskShelfRow()
                     ' Copying every column keeps ShelfID 10 and the same stack, so the new row
                     ' clashes with the first shelf's ID.
                     shelf.ItemArray = ds.DiskShelf(0).ItemArray
                     shelf.DiskShelfID = 99 : shelf.CabinetSlot = 14
                     ds.DiskShelf.AddDiskShelfRow(shelf)
                     Dim found As String() = Check(proj)
                     Assert.Contains("Error: Aggregate aggr1 100+% full.", found)
                     Assert.Contains("Warning: No spares for 450SAS15K", found)
                     Assert.Contains("Warning: Duplicate Shelf Id in cluster1 Stack 1.", found)
                 Finally
                     SDS_Globals.Feature_Advanced = False
                 End Try
             End Sub)
    End Sub

End Class
