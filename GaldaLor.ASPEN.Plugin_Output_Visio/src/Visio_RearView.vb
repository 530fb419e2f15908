Option Strict Off
Option Explicit On


Imports Microsoft.Office.Interop.Visio
Imports System.Windows.Forms
Imports CalreRix

''' <summary>
''' Class to draw rear view
''' </summary>
''' <remarks></remarks>
Public MustInherit Class Visio_RearView

    ''' <summary>
    ''' Passed as the loopCount argument of StartNewPage; a value above 4 makes StartNewPage
    ''' call the three-quarter-inch scale helper instead of the one-inch one.
    ''' </summary>
    Protected LoopCount As Long = 1
    Protected ClusterName As String
    Protected loops As Long
    Protected scale As Long


    ''' <summary>
    ''' The y positions of the two shelf rows are written by SetScale for the chosen scale, so
    ''' they are only meaningful after a page has been started.
    ''' </summary>
    Public shelfrow1_y As Long
    Public shelfrow2_y As Long
    Public start_x As Long
    Public start_y As Long
    ''' <summary>
    ''' Set back to 0 each time visoutput_shelves_rear starts a new page.
    ''' </summary>
    Protected loop_count As Long
    Public colspace As Long

    ''' <summary>
    ''' The vertical positions of the two rows of port tables are set by SetScale and read back
    ''' through looptable_y.
    ''' </summary>
    Public looptable_row1_y As Long
    Public looptable_row2_y As Long
    ''' <summary>
    ''' The upper and lower y bounds are written by SetScale alongside the other layout values
    ''' for the chosen scale.
    ''' </summary>
    Public y_upper As Double
    Public y_lower As Double
    Protected cname As String
    ''' <summary>
    ''' This one flag drives three things: how many stacks go on a page in
    ''' visoutput_shelves_rear (6 instead of 12), the 0.5 scale instead of 0.75 in StartNewPage,
    ''' and the higher vertical layout of the port table in make_loopinfo_table.
    ''' </summary>
    Public Is10Shelves As Boolean = False

    ''' <summary>
    ''' While this is 0, StartNewPage titles the page without a number; every later page gets
    ''' the current count in brackets, and the count is raised after each page is made.
    ''' </summary>
    Public PageCount As Integer = 0
    ''' <summary>
    ''' These flags choose the label control height in label_shelf_rear; DS4243 is tested first,
    ''' so if both are True the DS4243 formula is used.
    ''' </summary>
    Public IsDS4243Shelve As Boolean = False
    Public IsDS2246Shelve As Boolean = False

    Protected ssrow As CalreRix.FilerDataSet.StorageSystemRow
    Protected filerDS As CalreRix.FilerDataSet
    Protected project As CalreRix.SDSProject

    ''' <summary>
    ''' The dataset is taken from the table that owns the storage system row, so every later
    ''' Select and Find runs on the same dataset as that row.
    ''' </summary>
    Public Sub New(ByVal proj As CalreRix.SDSProject, ByVal cluster As CalreRix.FilerDataSet.StorageSystemRow)
        ssrow = cluster
        filerDS = CType(cluster.Table.DataSet, FilerDataSet)
        project = proj
    End Sub

    ''' <summary>
    ''' This is the entry point for drawing a whole rear view; each subclass supplies the order
    ''' in which pages, controllers and shelves are drawn.
    ''' </summary>
    Public MustOverride Sub DoRearView()

    ''' <summary>
    ''' Subclasses map a column index to an x position and a row and shelf to a y position,
    ''' normally from the layout fields set by SetScale.
    ''' </summary>
    Public MustOverride Function shelf_x(ByVal col As Long) As Double

    Public MustOverride Function shelf_y(ByVal row As Long, ByVal shelfid As Long) As Double

    ''' <summary>
    ''' When partner is True the partner controller of a clustered pair is being drawn;
    ''' visoutput_shelves_rear draws the primary first and then the partner.
    ''' </summary>
    Public MustOverride Sub visoutput_filers_rear(ByVal ControllerID As Long, Optional ByVal partner As Boolean = False)

    ''' <summary>
    ''' ShelfSequenve is the 1-based position of the shelf within its stack, restarted for every
    ''' stack by visoutput_shelves_rear.
    ''' </summary>
    Public MustOverride Sub DrawShelf(ByVal diskShelfID As Long, ByVal ShelfSequenve As Integer)

    ''' <summary>
    ''' The type is upper-cased and tested by substring in a fixed order, and the first match
    ''' wins. An unmatched type keeps the DS14mk2 FC default, and a DS4243 SSD type is drawn
    ''' with the SATA stencil. ShelfType must not be Nothing, because ToUpper is called on it.
    ''' </summary>
    Public Function make_shelf_rear(ByVal ShelfType As String, ByVal ShelfID As Integer, ByVal x As Double, ByVal y As Double) As Shape
        Dim ShelfStencil As String = "DS14mk2 FC empty rear"
        ShelfType = ShelfType.ToUpper()
        If ShelfType.Contains("MK2-FC") Then
            ShelfStencil = "DS14mk2 FC empty rear"
        ElseIf ShelfType.Contains("MK2-AT") Then
            ShelfStencil = "DS14mk2 AT empty rear"
        ElseIf ShelfType.Contains("MK4-FC") Then
            ShelfStencil = "DS14mk4 FC empty rear"
        ElseIf ShelfType.Contains("DS4243 SAS") Then
            ShelfStencil = "DS4243 SAS empty"
        ElseIf ShelfType.Contains("DS4243 SATA") Then
            ShelfStencil = "DS4243 SATA empty"
        ElseIf ShelfType.Contains("DS4243 SSD") Then
            ShelfStencil = "DS4243 SATA empty"
        ElseIf ShelfType.Contains("DS2246") Then
            ShelfStencil = "DS2246 rear empty"
        End If
        Dim shelf = disks_Stencil.Masters.ItemU(ShelfStencil)
        ' Page.Drop places the master's pin at (x, y) in page units on the current page, and
        ' the new shape is returned for labelling.
        Dim ShelfShape = currentPageObj.Drop(disks_Stencil.Masters.ItemU(ShelfStencil), x, y)
        Dim id = ShelfShape.ID
        Return ShelfShape
    End Function

    ''' <summary>
    ''' For each shelf stack of the controller's cluster, this draws every shelf in stack order.
    ''' It starts a new page, and redraws the controller pair on it, each time the stack counter
    ''' reaches the page threshold.
    ''' </summary>
    Public Overridable Sub visoutput_shelves_rear(ByVal ControllerID As Long)
        Dim ClusterID As Long
        ' The controller must exist in the Filer table; its ClusterID picks which stacks are
        ' drawn.
        ClusterID = filerDS.Filer.FindByFilerID(CType(ControllerID, Integer)).ClusterID
        Dim pageCount As Integer = 1
        Dim stackNumber As Integer = 1
        Dim shelfrecord As FilerDataSet.DiskShelfRow
        Dim shelfstack As FilerDataSet.ShelfStackRow
        ' Stacks come in the order DataTable.Select returns them for this cluster.
        For Each shelfstack In filerDS.ShelfStack.Select("ClusterID = " & ClusterID)
            ' A page starts when stackNumber equals 6*pageCount+1 (10-shelf layout) or
            ' 12*pageCount+1 (otherwise). Since pageCount starts at 1, the 10-shelf layout
            ' starts pages before stacks 7, 13, 19 and so on, and the other layout before
            ' stacks 13, 25 and so on. Stacks before the first threshold are drawn on the page
            ' that is current when this method is entered.
            If (Is10Shelves AndAlso (stackNumber - pageCount * 6) = 1) Or ((Not Is10Shelves) AndAlso (stackNumber - pageCount * 12) = 1) Then
                loop_count = 0
                ' This passes the LoopCount field, not loop_count, so the scale-helper choice
                ' inside StartNewPage does not depend on the reset just above.
                StartNewPage(ClusterName, project.ProjectName, LoopCount, Is10Shelves)
                ' The first StorageSystem row whose primary controller is this one is used; at
                ' least one such row must exist, or indexing (0) throws.
                Dim PartnerFilerRow = CType(filerDS.StorageSystem.Select("PrimaryFilerID = " & ControllerID)(0), FilerDataSet.StorageSystemRow)
                ' The controllers are drawn again on every new page, so each page shows the
                ' heads that its shelves are cabled to.
                visoutput_filers_rear(ControllerID, False)
                If PartnerFilerRow.Clustered Then
                    visoutput_filers_rear(PartnerFilerRow.PartnerFilerID, True)
                End If
                pageCount += 1
            End If

            ' The row numbering restarts at 1 for each stack, so DrawShelf receives the
            ' shelf's position within its own stack.
            Dim row As Integer = 1
            For Each shelfrecord In filerDS.DiskShelf.Select("StackID = " & shelfstack.StackID)
                DrawShelf(shelfrecord.DiskShelfID, row)
                row += 1
            Next shelfrecord
            ' Counted once per stack, not per shelf, so the page threshold above is measured
            ' in stacks.
            stackNumber += 1
        Next shelfstack
    End Sub

    ''' <summary>
    ''' Method that is in charge to draw loop information.
    ''' </summary>
    ''' <param name="in_a_port">A-Port value</param>
    ''' <param name="in_b_port">B-Port value</param>
    ''' <param name="x">The upper left corner point x</param>
    ''' <param name="y">The upper left corner point y</param>
    ''' <param name="out_a_port">only needed for DS4243</param>
    ''' <param name="out_b_port">only needed for DS4243</param>
    ''' <remarks></remarks>
    Public Sub make_loopinfo_table(ByVal in_a_port As String, ByVal in_b_port As String, ByVal x As Double, ByVal y As Double, Optional ByVal out_a_port As String = Nothing, Optional ByVal out_b_port As String = Nothing)
        ' Despite their names, both values are written as the left and right text-block
        ' margins of every port cell.
        Dim left_right_line As String = "1 pt"
        Dim top_bottom_line As String = "1 pt"
        Dim line_scale = "Superfine"
        ' This is the full width of the table. each_loopinfo_cell_hight is used as a
        ' horizontal width: the label column spans x to x+5 and the value column x+5 to x+24.
        Dim right_cell_width As Long = 24
        Dim each_loopinfo_cell_hight As Double = 5
        Dim five_m_shape As Shape
        Dim five_p_shape As Shape
        Dim five_o_shape As Shape

        Dim disk_info_shape As Shape
        Dim in_a_port_shape As Shape
        Dim in_b_port_shape As Shape

        ' Everything is shifted one unit right of the given x, so the table starts just inside
        ' the column position the caller passes.
        x += 1

        ' Every row is 1.5 units high. In the 10-shelf layout the block sits higher: the
        ' header spans y+10 to y+11.5, In A y+8.5 to y+10 and In B y+7 to y+8.5. Otherwise the
        ' header spans y+3 to y+4.5, In A y+1.5 to y+3 and In B y to y+1.5.
        If Is10Shelves Then
            disk_info_shape = currentPageObj.DrawRectangle(x, y + 10, x + right_cell_width, y + 11.5)
        Else
            disk_info_shape = currentPageObj.DrawRectangle(x, y + 3, x + right_cell_width, y + 4.5)
        End If
        With disk_info_shape
            .Text = "Disk Stack Info:"
            .TextStyle = "Net Normal"
            .LineStyle = line_scale
            .FillStyle = line_scale
            ' The header uses 6 pt text, the port labels 4 pt and the port values 5 pt, so the
            ' header stands out and the narrow label column still fits its text.
            .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "6 pt"
        End With

        If Is10Shelves Then
            in_a_port_shape = currentPageObj.DrawRectangle(x, y + 8.5, x + each_loopinfo_cell_hight, y + 10)
        Else
            in_a_port_shape = currentPageObj.DrawRectangle(x, y + 1.5, x + each_loopinfo_cell_hight, y + 3)
        End If
        With in_a_port_shape
            .Text = "In A Port:"
            .TextStyle = "Net Normal"
            .LineStyle = line_scale
            .FillStyle = line_scale
            .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "4 pt"
            ' Horizontal alignment 0 left-aligns the paragraph, so the label reads from the
            ' cell's left margin.
            .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
        End With

        If Is10Shelves Then
            in_b_port_shape = currentPageObj.DrawRectangle(x, y + 7, x + each_loopinfo_cell_hight, y + 8.5)
        Else
            in_b_port_shape = currentPageObj.DrawRectangle(x, y, x + each_loopinfo_cell_hight, y + 1.5)
        End If
        With in_b_port_shape
            .Text = "In B Port:"
            .TextStyle = "Net Normal"
            .LineStyle = line_scale
            .FillStyle = line_scale
            .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "4 pt"
            .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
        End With

        If Is10Shelves Then
            ' The value cell sits beside its label in the same band, from x+5 to the right
            ' edge at x+24, and shows the caller's in_a_port text.
            five_m_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y + 8.5, x + right_cell_width, y + 10)
        Else
            five_m_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y + 1.5, x + right_cell_width, y + 3)
        End If

        With five_m_shape
            .Text = in_a_port
            .TextStyle = "Net Normal"
            .LineStyle = line_scale
            .FillStyle = line_scale
            .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "5 pt"
            .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
        End With

        If Is10Shelves Then
            five_p_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y + 7, x + right_cell_width, y + 8.5)
        Else
            five_p_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y, x + right_cell_width, y + 1.5)
        End If
        With five_p_shape
            .Text = in_b_port
            .TextStyle = "Net Normal"
            .LineStyle = line_scale
            .FillStyle = line_scale
            .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "5 pt"
            .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
            .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
        End With


        ' The Out rows are drawn only when both out ports are given; with either one Nothing
        ' the table has just the header and the two In rows.
        If Not (out_a_port Is Nothing OrElse out_b_port Is Nothing) Then
            Dim out_a_port_shape As Shape
            Dim out_b_port_shape As Shape
            If Is10Shelves Then
                ' The Out rows continue downward below In B. In the 10-shelf layout they fill
                ' y+5.5 to y+7 and y+4 to y+5.5; otherwise they fill y-1.5 to y and y-3 to
                ' y-1.5, below the given y.
                out_a_port_shape = currentPageObj.DrawRectangle(x, y + 7, x + each_loopinfo_cell_hight, y + 5.5)
            Else
                out_a_port_shape = currentPageObj.DrawRectangle(x, y, x + each_loopinfo_cell_hight, y - 1.5)
            End If
            With out_a_port_shape
                .Text = "Out A Port:"
                .TextStyle = "Net Normal"
                .LineStyle = line_scale
                .FillStyle = line_scale
                .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "4 pt"
                .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
            End With

            If Is10Shelves Then
                out_b_port_shape = currentPageObj.DrawRectangle(x, y + 5.5, x + each_loopinfo_cell_hight, y + 4)
            Else
                out_b_port_shape = currentPageObj.DrawRectangle(x, y - 1.5, x + each_loopinfo_cell_hight, y - 3)
            End If
            With out_b_port_shape
                .Text = "Out B Port:"
                .TextStyle = "Net Normal"
                .LineStyle = line_scale
                .FillStyle = line_scale
                .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "4 pt"
                .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
            End With

            ' The variable is reused for the value cell; the label rectangle drawn earlier
            ' stays on the page, because reassigning only changes which shape the variable
            ' refers to.
            If Is10Shelves Then
                out_a_port_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y + 7, x + right_cell_width, y + 5.5)
            Else
                out_a_port_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y, x + right_cell_width, y - 1.5)

            End If
            With out_a_port_shape
                .Text = out_a_port
                .TextStyle = "Net Normal"
                .LineStyle = line_scale
                .FillStyle = line_scale
                .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "5 pt"
                .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
            End With

            If Is10Shelves Then
                out_b_port_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y + 5.5, x + right_cell_width, y + 4)
            Else
                out_b_port_shape = currentPageObj.DrawRectangle(x + each_loopinfo_cell_hight, y - 1.5, x + right_cell_width, y - 3)
            End If
            With out_b_port_shape
                .Text = out_b_port
                .TextStyle = "Net Normal"
                .LineStyle = line_scale
                .FillStyle = line_scale
                .CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "5 pt"
                .CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkLeftMargin).FormulaU = left_right_line
                .CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowText, VisCellIndices.visTxtBlkRightMargin).FormulaU = top_bottom_line
            End With

        End If

    End Sub

    ''' <summary>
    ''' Row 1 returns looptable_row1_y and any other row returns looptable_row2_y; col does not
    ''' affect the result. At scale 0.75 this gives 16 for row 1 and 122 for row 2.
    ''' </summary>
    Public Function looptable_y(ByVal row As Long, ByVal col As Long) As Double
        If row = 1 Then
            looptable_y = looptable_row1_y
        Else
            looptable_y = looptable_row2_y
        End If
    End Function

    ''' <summary>
    ''' This moves the shape's text control point and makes the text visible, black and
    ''' left-aligned, then writes the disk size, shelf ID and, when both are given, the cabinet
    ''' and slot, each on its own line. For example, Cabinet 2, CabinetSlot 5 and ShelfId 3 add
    ''' the lines DiskSize, "Shelf ID: 3" and "Cab:2 Slot:5".
    ''' </summary>
    Public Sub label_shelf_rear(ByVal ShelfShape As Shape, ByVal DiskSize As String, Optional ByVal Cabinet As Long = 0, Optional ByVal CabinetSlot As Long = -1, Optional ByVal ShelfId As Integer = 1)
        ' Should they be made parameter?
        If IsDS4243Shelve = True Then
            ' The control point formulas are relative to the shape's own Height and Width, so
            ' the label keeps the same relative placement at any drawing scale; each shelf
            ' family gets its own height factor.
            ShelfShape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlY).FormulaU = "Height*6000"
        ElseIf IsDS2246Shelve = True Then
            ShelfShape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlY).FormulaU = "Height*4000"
        Else
            ShelfShape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlY).FormulaU = "Height*2400"
        End If
        ShelfShape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlX).FormulaU = "Width*0.96"

        ' Text is unhidden and colour 0 is set before any text is added, so the label shows on
        ' shapes whose master hides or colours its text.
        ShelfShape.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowMisc, VisCellIndices.visHideText).FormulaU = "FALSE"
        ShelfShape.CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterColor).FormulaU = "0"
        ShelfShape.CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"
        ' The font drops to 4 pt only when both cabinet values differ from their defaults,
        ' which is the case that adds the third line. A default Cabinet of 0 or CabinetSlot of
        ' -1 leaves the master's size and omits that line.
        If Not (Cabinet = 0) And Not (CabinetSlot = -1) Then
            ' Second line is for the cabinet/slot info
            ShelfShape.CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterSize).FormulaU = "4 pt"
        End If
        ' Each piece starts with a line feed, so every label_str call lands on a new line
        ' under any text already on the shape.
        label_str(ShelfShape, vbLf & DiskSize, True)
        label_str(ShelfShape, vbLf & "Shelf ID: " & ShelfId, True)


        If Not (Cabinet = 0) And Not (CabinetSlot = -1) Then
            label_str(ShelfShape, vbLf & "Cab:" & Cabinet & " Slot:" & CabinetSlot, True)
        End If
    End Sub

    ''' <summary>
    ''' Change the scale of the page and a number of dependent page layout variables and functions
    ''' to keep it all in sync.
    ''' </summary>
    ''' <param name="scale"></param>
    ''' <remarks></remarks>
    Public Sub SetScale(ByVal scale As Double)
        ' Only 1.0, 0.75 and 0.5 are handled; any other value leaves the page size and all
        ' layout fields as they were. Each case writes the page cells first and then every
        ' dependent position, so the fields always match the page's current scale.
        Select Case scale
            Case 1.0#
                '6 apart, three loops across
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageHeight).FormulaU = "8 ft 6 in"
                ' At 1 in to 1 ft the 8 ft 6 in by 11 ft drawing fills a page of the same
                ' number of inches.
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageWidth).FormulaU = "11 ft"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageScale).FormulaU = "1 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageDrawingScale).FormulaU = "1 ft"

                y_upper = 96.0
                y_lower = 9.0
                shelfrow1_y = 46
                shelfrow2_y = 42 + 13
                head_y = shelfrow1_y + 2
                start_x = 18
                start_y = shelfrow1_y
                colspace = 29

                ' With shelfrow1_y 46 and shelfrow2_y 55, this gives CLng(10.25) = 10 and
                ' CLng(92.75) = 93. The first port-table row sits below the shelves and the
                ' second above them.
                looptable_row1_y = CLng(shelfrow1_y - 36.75 + 1)
                looptable_row2_y = CLng(shelfrow2_y + 36.75 + 1)

                max_columns = 4

                ' The first head is centred on the first column (18 + 14.5) and the second on
                ' the third column (18 + 58 + 14.5).
                head1_x = start_x + colspace / 2
                head2_x = start_x + colspace * 2 + colspace / 2
                head1_middle_x = 66.0

            Case 0.75
                '7.5 shelves apart, four loops across
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageHeight).FormulaU = "11 ft 4 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageWidth).FormulaU = "14 ft 8 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageScale).FormulaU = "0.75 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageDrawingScale).FormulaU = "1 ft"

                y_upper = 96.0 + 48.0
                y_lower = 9.0 + 3.75 + 0.75
                shelfrow1_y = 53
                shelfrow2_y = 55 + 26
                head_y = shelfrow1_y + 12
                start_x = 20
                start_y = shelfrow1_y
                colspace = 26

                ' With shelfrow1_y 53 and shelfrow2_y 81, this gives CLng(16.25) = 16 and
                ' CLng(121.75) = 122.
                looptable_row1_y = CLng(shelfrow1_y - 36.75)
                looptable_row2_y = CLng(shelfrow2_y + 36.75 + 4)

                max_columns = 6

                ' This places the heads at 20 + 26 + 10 = 56 and 20 + 104 - 10 = 114.
                head1_x = start_x + colspace + 10
                head2_x = start_x + colspace * 4 - 10
                head1_middle_x = 88.0

            Case 0.5
                '15 shelves apart, six loops across
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageHeight).FormulaU = "11 ft 4 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageWidth).FormulaU = "14 ft 8 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageScale).FormulaU = "0.75 in"
                currentPageObj.PageSheet.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowPage, VisCellIndices.visPageDrawingScale).FormulaU = "1 ft"

                y_upper = 96.0 + 48.0
                y_lower = 9.0 + 3.75 + 0.75
                shelfrow1_y = 90
                shelfrow2_y = 92 + 25
                head_y = shelfrow1_y + 30
                start_x = 20
                start_y = shelfrow1_y
                colspace = 26

                ' This gives CLng(8.25) = 8 and CLng(183.75) = 184, pushing the port tables
                ' much farther from the shelf rows than at 0.75. The second head lands at 20 +
                ' 104 - 23 = 101.
                looptable_row1_y = CLng(shelfrow1_y - 36.75 - 0.75 * 60)
                looptable_row2_y = CLng(shelfrow2_y + 36.75 + 0.5 * 60)

                max_columns = 6

                head1_x = start_x + colspace + 10
                head2_x = start_x + colspace * 4 - 23
                head1_middle_x = 88.0

        End Select
    End Sub

    ''' <summary>
    ''' This clears the per-page shape and address collections before the new page is made, then
    ''' sets the scale and counts the page. The parameter Is10Shelves shadows the field of the
    ''' same name, so the caller's value decides the scale.
    ''' </summary>
    Public Sub StartNewPage(ByVal clusterName As String, ByVal projectName As String, ByVal loopCount As Integer, ByVal Is10Shelves As Boolean)
        ControllerShapes.Clear()
        loopaddress.Clear()
        PCICardShapes.Clear()

        If PageCount = 0 Then
            ' Only the first page has a plain title; later ones are numbered from 1, for
            ' example "Cabling Diagram for X [1]" and then "[2]", while the second argument
            ' stays the same on every page.
            currentPageObj = make_new_page("Cabling Diagram for " & clusterName, "Cabling Diagram for " & clusterName, projectName)
        Else
            currentPageObj = make_new_page("Cabling Diagram for " & clusterName & " [" & PageCount & "]", "Cabling Diagram for " & clusterName, projectName)
        End If
        ' Change the scale factor depending on how many loops visible.
        If loopCount > 4 Then change_scale_to_34inch_per_foot() Else change_scale_to_1inch_per_foot()
        ' SetScale runs after the scale helper, so its page size and scale cells are the last
        ' ones written and win over anything the helper set.
        If Is10Shelves = True Then
            Call SetScale(0.5)
        Else
            Call SetScale(0.75)
        End If
        PageCount += 1
    End Sub
    ''' <summary>
    ''' Family prefixes are collapsed to their "xx" stencil names, and " rear empty" is
    ''' appended. FAS names are taken from the FAS stencil and V names from the V-Series
    ''' stencil, both by local name through Masters.Item. Any other model shows a message box
    ''' and returns Nothing, so callers must allow for a missing chassis.
    ''' </summary>
    Public Function make_chassis_rear(ByVal x As Double, ByVal y As Double, ByVal model As String) As Shape
        Dim head As Shape = Nothing
        model = CalreRix.ASPEN_Util.ConvertToVisioStencilModelName(model)

        If model.StartsWith("FAS32") Then
            model = "FAS32xx"
        ElseIf model.StartsWith("FAS62") Then
            model = "FAS62xx"
        ElseIf model.StartsWith("V32") Then
            model = "V32xx"
        ElseIf model.StartsWith("V62") Then
            model = "V62xx"
        End If

        Dim headstencil As String = model & " rear empty"
        If headstencil.StartsWith("FAS") Then
            head = currentPageObj.Drop(fas_Stencil.Masters.Item(headstencil), x, y)
        ElseIf headstencil.StartsWith("V") Then
            head = currentPageObj.Drop(vSeries_Stencil.Masters.Item(headstencil), x, y)
        Else
            MsgBox("There is no chassis stencil found for " & model)
        End If

        Return head
    End Function

    ''' <summary>
    ''' The module master is chosen from the model, dropped at the origin, and then glued by
    ''' both endpoints to the chassis. The glue fixes its position, so the drop coordinates do
    ''' not matter and the module follows the chassis when it moves.
    ''' </summary>
    Public Function make_head_rear_container(ByVal ChassisShape As Shape, ByVal Model As String, Optional ByVal Partner As Boolean = False) As Shape
        Model = CalreRix.ASPEN_Util.ConvertToVisioStencilModelName(Model)

        Dim head_type As String
        If Model.StartsWith("FAS32") Then
            head_type = "FAS32xx Controller"
        ElseIf Model.StartsWith("FAS62") Then
            head_type = "FAS62xx Controller Module"
        ElseIf Model.StartsWith("V32") Then
            head_type = "V32xx Controller"
        ElseIf Model.StartsWith("V62") Then
            head_type = "V62xx Controller Module"
        Else
            head_type = Model & " Controller"
        End If
        ' Like with no wildcard characters is an exact match, so only these two exact models
        ' switch to their "Module A" master, overriding the name chosen above.
        If Model Like "FAS270" Or Model Like "FAS250" Then
            head_type = Model & " Module A"
        End If
        Dim head As Shape
        If Model Like "V*" Then
            head = currentPageObj.Drop(vSeries_Stencil.Masters.Item(head_type), 0.0, 0.0)
        Else
            head = currentPageObj.Drop(fas_Stencil.Masters.Item(head_type), 0.0, 0.0)
        End If


        ' Partner selects the B connection row and the primary selects A, for example
        ' "Connections.ModuleBBegin" and "Connections.ModuleBEnd"; the chassis master must
        ' define both rows.
        Dim beginstring As String = "Connections.Module" & IIf(Partner, "B", "A") & "Begin"
        Dim endstring As String = "Connections.Module" & IIf(Partner, "B", "A") & "End"

        ' Glue it to the chassis shape, at its left and right edges.
        Dim chassisCell As Cell
        Dim headCell As Cell = head.CellsU("BeginX")
        chassisCell = ChassisShape.CellsU(beginstring)
        headCell.GlueTo(chassisCell)

        headCell = head.CellsU("EndX")
        chassisCell = ChassisShape.CellsU(endstring)
        headCell.GlueTo(chassisCell)

        Return head
    End Function

    ''' <summary>
    ''' The model is converted to a stencil name, and two models are mapped onto ones that have
    ''' masters. Models V3100 to V3190 in steps of ten get the " DC rear" master and all others
    ''' " rear"; for example V3160 becomes V3140 and is drawn as "V3140 DC rear". Models ending
    ''' in E then get their IOXM module added.
    ''' </summary>
    Public Function make_head_rear(ByVal x As Double, ByVal y As Double, ByVal frow As CalreRix.FilerDataSet.FilerRow) As Shape
        Dim headtype As String = ASPEN_Util.ConvertToVisioStencilModelName(frow.Model)

        '' Not supported stencil models.
        If headtype = "V3040" Then
            headtype = "V3020"
        ElseIf headtype = "V3160" Then
            headtype = "V3140"
        End If


        Dim headstencil As String = headtype
        If headstencil Like "V31[0-9]0" Then
            headstencil = headstencil & " DC rear"
        Else
            headstencil = headstencil & " rear"
        End If

        Dim head As Shape
        If headstencil Like "V*" Then
            head = currentPageObj.Drop(vSeries_Stencil.Masters.ItemU(headstencil), x, y)
        Else
            head = currentPageObj.Drop(fas_Stencil.Masters.ItemU(headstencil), x, y)
        End If

        ' Any name ending in AE also ends in E, so the single EndsWith("E") test already
        ' decides this branch.
        If (headtype.EndsWith("AE") = True) Or (headtype.EndsWith("E") = True) Then
            add_IOXM_module(head, frow)
        End If
        Return head
    End Function

    ''' <summary>
    ''' This places the head's text control point just outside the chassis and shows the
    ''' hostname as "Hostname: " followed by the NetworkName property. Any LabelSide other than
    ''' exactly "Right" (the match is case-sensitive) puts the label on the left.
    ''' </summary>
    Public Sub label_head_rear(ByVal head_shape As Shape, ByVal hostname As String, Optional ByVal LabelSide As String = "Right")

        Dim hsx As String
        If LabelSide = "Right" Then
            ' 95% to the right of the chassis
            hsx = "Width*0.95"
        Else
            ' 95% to the left of the chassis
            hsx = "Width*-0.95"
        End If
        ' The vertical offset is a multiple of the shape's Height, so it scales with the head
        ' shape, as in label_shelf_rear.
        head_shape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlY).FormulaU = "Height*3600"
        head_shape.CellsSRC(VisSectionIndices.visSectionControls, 0, VisCellIndices.visCtlX).FormulaU = hsx

        head_shape.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowMisc, VisCellIndices.visHideText).FormulaU = "FALSE"
        head_shape.CellsSRC(VisSectionIndices.visSectionCharacter, 0, VisCellIndices.visCharacterColor).FormulaU = "0"
        head_shape.CellsSRC(VisSectionIndices.visSectionParagraph, 0, VisCellIndices.visHorzAlign).FormulaU = "0"


        ' The hostname is stored as a quoted string formula in the shape data before
        ' label_prop is called with that property, so the label reads the new value.
        head_shape.Cells("Prop.NetworkName.Value").FormulaU = """" & hostname & """"
        label_str(head_shape, "Hostname: ", False)
        label_prop(head_shape, "Prop.NetworkName", True)

    End Sub


End Class
