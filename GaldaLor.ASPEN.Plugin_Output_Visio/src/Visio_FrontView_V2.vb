Imports Microsoft.Office.Interop.Visio
Imports CalreRix

''' <summary>
''' The cabinet (front) view: the drawing's first page, with a 42U cabinet for every cabinet the
''' design uses, and each controller and disk shelf dropped, labelled and glued into its cabinet slot.
''' </summary>
Public Class Visio_FrontView_V2

    Private ReadOnly proj As SDSProject

    Public Sub New(ByVal proj As SDSProject)
        Me.proj = proj
    End Sub

    Public Sub DoFrontView()
        Dim ds As FilerDataSet = proj.FilerDS
        currentPageObj = pagesObj(1)
        currentPageObj.Name = "Cabinet View"
        Visio_Utils.make_border(currentPageObj, proj.ProjectName, "Cabinet View")

        ' Cabinets are named by the numbers the controllers and shelves carry, in order.
        Dim names As New SortedSet(Of Integer)
        For Each filer As FilerDataSet.FilerRow In ds.Filer
            If Not filer.IsCabinetNull AndAlso IsNumeric(filer.Cabinet) Then names.Add(CInt(filer.Cabinet))
        Next
        For Each shelf As FilerDataSet.DiskShelfRow In ds.DiskShelf
            If Not shelf.IsCabinetNull Then names.Add(shelf.Cabinet)
        Next
        If names.Count > 7 Then change_scaleFor8Cabinets() Else change_scaleFor7Cabinets()
        Dim cabinets As New Dictionary(Of Integer, Shape)
        For Each name As Integer In names
            cabinets(name) = make_cabinet(12 + 24 * cabinets.Count, 30)
            label_str(cabinets(name), "Cabinet " & name, False)
        Next

        For Each ss As FilerDataSet.StorageSystemRow In ds.StorageSystem
            Dim singleEnclosure As Boolean = ASPEN_Util.isSingleEnclosure(ss)
            For Each filer As FilerDataSet.FilerRow In ss.GetFilerRows()
                ' A single enclosure holds both controllers: the primary's shape stands for the pair.
                If singleEnclosure AndAlso filer.FilerID <> ss.PrimaryFilerID Then Continue For
                If filer.IsCabinetNull OrElse Not IsNumeric(filer.Cabinet) Then Continue For
                Dim cabinet As Shape = cabinets(CInt(filer.Cabinet))
                Dim head As Shape = make_head(cabinet, filer.Model)
                If head Is Nothing Then Continue For
                label_head(head, filer.Hostname, singleEnclosure, If(filer.IsClusterPartnerNull, "", filer.ClusterPartner))
                move_shape_to_cabinet(head, cabinet, filer.CabinetSlot)
            Next
        Next

        For Each shelf As FilerDataSet.DiskShelfRow In ds.DiskShelf
            If shelf.IsCabinetNull Then Continue For
            Dim cabinet As Shape = cabinets(shelf.Cabinet)
            move_shape_to_cabinet(make_shelf(cabinet, shelf.DiskType, shelf.ShelfModel, shelf.ShelfID), cabinet, shelf.CabinetSlot)
        Next
    End Sub

End Class
