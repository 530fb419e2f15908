' Draws one page per controller and stacks its aggregates down the page from max_y. Each aggregate
' is a rectangle sized to fit a grid of volume rectangles, and each volume holds a column of LUN
' rectangles. Heights are computed first from the counts, and shapes are then placed top-down from
' a running y.
Imports Microsoft.Office.Interop.Visio
Imports CalreRix

''' <summary>
''' The logical storage view: a page per controller, with a box per aggregate holding its volumes
''' (volume_columns to a row, vol_w wide) and, inside each volume, a lun_h high box per LUN.
''' </summary>
Public Class Visio_LogicalView

    Public Shared Sub DoLogicalView(ByVal proj As SDSProject)
        For Each filer As FilerDataSet.FilerRow In proj.FilerDS.Filer
            currentPageObj = make_new_page(filer.Hostname & " Logical", "Logical Storage View", proj.ProjectName)
            Dim y As Double = max_y
            For Each aggr As FilerDataSet.AggregateRow In filer.GetAggregateRows()
                Dim vols() As FilerDataSet.FlexVolRow = aggr.GetFlexVolRows()
                ' The row count rounds up and is at least 1. For example, 5 volumes with
                ' volume_columns 3 give 2 rows, and an aggregate with no volumes still gets one
                ' empty row.
                Dim rows As Integer = Math.Max(1, CInt(Math.Ceiling(vols.Length / volume_columns)))
                ' Every volume box takes the height of the aggregate's fullest volume, with at
                ' least one LUN slot, so the boxes in the grid line up; DefaultIfEmpty keeps Max
                ' from throwing when there are no volumes.
                Dim volHeight As Double = text_h + lun_margin_top + lun_margin_bottom + lun_h * Math.Max(1, vols.Select(Function(v) v.GetLUNRows().Length).DefaultIfEmpty(0).Max())
                Dim aggrHeight As Double = text_h + rows * (volHeight + vol_spacing)
                Dim aggrShape As Shape = currentPageObj.DrawRectangle(min_y, y - aggrHeight, min_y + volume_columns * (vol_w + vol_spacing) + vol_spacing, y)
                aggrShape.Text = aggr.Name & " (" & aggr.Disks & " x " & aggr.DiskType & ", " & aggr.RAIDType & ")"
                For i As Integer = 0 To vols.Length - 1
                    Dim vol As FilerDataSet.FlexVolRow = vols(i)
                    Dim left As Double = min_y + vol_spacing + (i Mod volume_columns) * (vol_w + vol_spacing)
                    Dim top As Double = y - text_h - (i \ volume_columns) * (volHeight + vol_spacing)
                    Dim volShape As Shape = currentPageObj.DrawRectangle(left, top - volHeight, left + vol_w, top)
                    volShape.Text = vol.Name & " (" & vol.Size & " " & vol.Unit & ")"
                    Dim lunTop As Double = top - text_h - lun_margin_top
                    For Each lun As FilerDataSet.LUNRow In vol.GetLUNRows()
                        Dim lunShape As Shape = currentPageObj.DrawRectangle(left + lun_margin_left, lunTop - lun_h, left + vol_w - lun_margin_right, lunTop)
                        lunShape.Text = lun.Name & " (" & lun.Size & " " & lun.Unit & ")"
                        lunTop -= lun_h
                    Next
                Next
                y -= aggrHeight + vol_spacing
            Next
        Next
    End Sub

End Class
