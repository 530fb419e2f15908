Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Visio
Imports GaldaLor.ASPEN.Plugin_Output_Visio.VisioEngine
Imports CalreRix
Imports CalreRix.FilerDataSet

''' <summary>
''' Every shape here is dropped onto currentPageObj, so that field must point at the page being
''' drawn before any of these helpers run. Shapes that later steps need are recorded in the
''' module-level dictionaries below, keyed by hostname or by hostname and slot.
''' </summary>
Public Module Visio_Utils


    Public head1_x, head2_x, head1_middle_x As Double
    Public head_y As Long
    Public max_columns As Long
    Private mastObj As Master
    Private shpObj As Shape
    Private visoptions As VisioOutputOptions
    Private project_name As String
    Public luncountDict As Dictionary(Of String, Long)

    ''' <summary>
    ''' Creates a new page with given tab name and project name. 
    ''' </summary>
    ''' <param name="tabname"></param>
    ''' <param name="project"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function make_new_page(ByVal tabname As String, ByVal title As String, ByVal project As String) As Page
        Dim page1 As Page
        ' The new page is added to pagesObj and named, but nothing here makes it current, so later
        ' drops through currentPageObj go to whatever page that field already points at.
        page1 = pagesObj.Add
        page1.Name = tabname
        ' The border is dropped on the new page object itself, so it does not depend on
        ' currentPageObj.
        make_border(page1, project, title)

        Return page1
    End Function

    ''' <summary>
    ''' Makes a border around the page
    ''' </summary>
    ''' <param name="obj">page object.</param>
    Public Function make_border(ByVal obj As Page, ByVal project As String, ByVal title As String) As Shape
        'drop the border shape
        Dim myshape As Shape
        ' The title border always lands at the fixed coordinates 62.4, 50.4 in page units,
        ' whatever page size a scale routine sets later.
        myshape = obj.Drop(ess_Stencil.Masters.ItemU("Small Title min margin"), 62.4, 50.4)
        Dim prop_name As Long
        Dim prop_val As String
        ' The three property writes share one undo scope, so the user can undo all of the border
        ' labelling in one step; passing True to EndUndoScope commits the scope.
        Dim myundoID = vizApp.BeginUndoScope("Custom Properties")
        prop_name = 0
        ' The value is wrapped in double quotes because FormulaU takes a formula, and a quoted
        ' formula is a string literal; a project named Alpha becomes the formula text "Alpha" with
        ' its quotes.
        prop_val = "" & Chr(34) & project & Chr(34)
        ' The writes go to property rows 0, 1 and 2 by index, so the master's custom property rows
        ' must be in that order.
        myshape.CellsSRC(VisSectionIndices.visSectionProp, prop_name, VisCellIndices.visCustPropsValue).FormulaU = prop_val 'project name
        prop_name = 1
        ' Row 1 receives the title argument, quoted the same way as the project name.
        myshape.CellsSRC(VisSectionIndices.visSectionProp, prop_name, VisCellIndices.visCustPropsValue).FormulaU = "" & Chr(34) & title & Chr(34) 'project description
        prop_name = 2
        ' Row 2 is always set to the literal string 1, whatever the page.
        myshape.CellsSRC(VisSectionIndices.visSectionProp, prop_name, VisCellIndices.visCustPropsValue).FormulaU = "" & Chr(34) & "1" & Chr(34)
        vizApp.EndUndoScope(myundoID, True)

        Return myshape
    End Function

    ''' <summary>
    ''' Draws the cabinet onto the page
    ''' </summary>
    ''' <param name="x">x coordinate of the cabinet</param>
    ''' <param name="y">y coordinate of the cabinet</param>
    Public Function make_cabinet(ByVal x As Double, ByVal y As Double) As Shape

        'drop the 42U cabinet shape
        Dim myshape As Shape
        ' The caller supplies the drop position in page units, and the cabinet is dropped on the
        ' current page, not on a page passed in.
        myshape = currentPageObj.Drop(cab_Stencil.Masters.ItemU("42U Cabinet"), x, y)
        ' This is the same object-section cell and the same FALSE formula that label_head writes
        ' on head shapes.
        myshape.CellsSRC(1, 17, 5).FormulaU = "FALSE"
        Return myshape
    End Function

    ''' <summary>
    ''' Changes the scale of the page if there are 8 cabinets, so that the fully configures cabinet can fit onto the visio page.
    ''' </summary>
    Public Sub change_scaleFor8Cabinets()
        ' Page sheet cells take unit-bearing formulas, so Visio does the unit conversion; any text
        ' written here must stay a valid Visio length.
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "11 ft 4 in"
        ' This is the only formula in which the 8-cabinet routine differs from the 7-cabinet one:
        ' 18 ft 8 in instead of 16 ft 8 in, two feet more.
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "18 ft 8 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 4).FormulaU = "0.5 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 5).FormulaU = "1 ft"
        ' Resets y_upper and y_lower to 192 and 18, the same pair the 7-cabinet and
        ' 12-inch-per-foot routines set.
        y_upper = 192
        y_lower = 18
    End Sub

    ''' <summary>
    ''' Change scale if there are 7 cabinets.
    ''' </summary>
    Public Sub change_scaleFor7Cabinets()
        ' Writes the same four cells, in the same order, as change_scaleFor8Cabinets.
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "11 ft 4 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "16 ft 8 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 4).FormulaU = "0.5 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 5).FormulaU = "1 ft"
        y_upper = 192
        y_lower = 18
    End Sub

    ''' <summary>
    ''' Change the scale to 12 in per foot.
    ''' </summary>
    Public Sub change_scale_to_12inch_per_foot()
        ' Gives the largest lengths of these routines, 17 ft and 22 ft, but keeps the same 0.5 in
        ' and 1 ft pair as the cabinet routines.
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "17 ft"
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "22 ft"
        currentPageObj.PageSheet.CellsSRC(1, 10, 4).FormulaU = "0.5 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 5).FormulaU = "1 ft"
        y_upper = 192
        y_lower = 18
    End Sub
    ''' <summary>
    ''' Change the scale to 3/4 inch per foot.
    ''' </summary>
    Public Sub change_scale_to_34inch_per_foot()
        ' Unlike the three routines above, this one leaves y_upper and y_lower untouched. They
        ' keep whatever an earlier scale call set, or zero if none ran.
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "11 ft 4 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "14 ft 8 in"
        ' Here the pair is 0.75 in to 1 ft instead of 0.5 in to 1 ft.
        currentPageObj.PageSheet.CellsSRC(1, 10, 4).FormulaU = "0.75 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 5).FormulaU = "1 ft"
    End Sub

    ''' <summary>
    ''' Change the scale to 1 inch per foot.
    ''' </summary>
    Public Sub change_scale_to_1inch_per_foot()
        ' Gives the smallest lengths, 8 ft 6 in and 11 ft, with a 1 in to 1 ft pair; the y bounds
        ' are again left as they were.
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "8 ft 6 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "11 ft"
        currentPageObj.PageSheet.CellsSRC(1, 10, 4).FormulaU = "1 in"
        currentPageObj.PageSheet.CellsSRC(1, 10, 5).FormulaU = "1 ft"
    End Sub

    Public Sub change_to_a4()
        ' Sets only two lengths, in feet, and one plain numeric cell; the scale pair and the y
        ' bounds stay as the last scale routine left them.
        currentPageObj.PageSheet.CellsSRC(1, 10, 0).FormulaU = "23.385826771654 ft"
        currentPageObj.PageSheet.CellsSRC(1, 10, 1).FormulaU = "16.535433070866 ft"
        currentPageObj.PageSheet.CellsSRC(1, 10, 6).FormulaU = "5"
    End Sub

    '''<summary>
    ''' Labels the head connection points with head/hostname information.
    ''' </summary>
    ''' <param name="head_shape">head shape object on which we need to add the head information</param>
    ''' <param name="hostname">hostname for the headusing the hostname variable.</param>
    Public Sub label_head(ByVal head_shape As Shape, ByVal hostname As String, Optional ByVal singleEnclosure As Boolean = False, Optional PartnerHostname As String = "")
        Dim label As String
        ' The label defaults to the hostname alone. With hostname node1, partner node2 and
        ' singleEnclosure True it becomes node1/node2; if the partner is empty or singleEnclosure
        ' is False it stays node1.
        label = hostname
        If singleEnclosure = True AndAlso (Not PartnerHostname = "") Then
            label &= "/" & PartnerHostname
        End If
        
        ' These fixed formulas are written before any text goes in; the first two are expressed in
        ' the shape's own Height and Width, so they follow the shape's size.
        head_shape.CellsSRC(9, 0, 1).FormulaU = "Height*2400"
        head_shape.CellsSRC(9, 0, 0).FormulaU = "Width*0.5"
        head_shape.CellsSRC(1, 17, 5).FormulaU = "FALSE"
        head_shape.CellsSRC(3, 0, 1).FormulaU = "1"
        head_shape.CellsSRC(1, 11, 5).FormulaU = "1"

        ' The label is quoted so the formula is a string literal. It must be stored before
        ' label_prop runs, because label_prop sizes its character range from this value.
        head_shape.Cells("Prop.NetworkName.Value").FormulaU = Chr(34) & label & Chr(34)

        ' Passing False makes the prefix replace the start of the shape's text; the property is
        ' then appended as a live field, so the text reads "Hostname: " followed by the network
        ' name.
        label_str(head_shape, "Hostname: ", False)
        label_prop(head_shape, "Prop.NetworkName", True)
    End Sub

    ''' <summary>
    ''' Add a string to the the label in the shape
    ''' </summary>
    ''' <param name="myshape">shape object</param>
    ''' <param name="str">string</param>
    ''' <param name="append">true if string needs to be appended to the existing label, else false.</param>
    Public Sub label_str(ByVal myshape As Shape, ByVal str As String, Optional ByVal append As Boolean = False)
        Dim start_pt As Long
        Dim label_length As Long
        Dim characters As Characters
        characters = myshape.Characters
        ' When appending, the range starts at the current character count, right after the
        ' existing text; otherwise it starts at position 0.
        If (append = True) Then start_pt = characters.CharCount Else start_pt = 0
        label_length = Len(str)
        characters.Begin = start_pt
        ' With append False the range covers only the first Len(str) characters, so setting Text
        ' replaces just those and any text beyond them stays. For example, "Hostname: " replaces
        ' characters 0 to 9 only.
        characters.End = start_pt + label_length
        characters.Text = str
    End Sub

    ''' <summary>
    ''' Add a label name to the the label in the shape
    ''' </summary>
    ''' <param name="myshape">shape object</param>
    ''' <param name="propname">property name</param>
    ''' <param name="append">true if string needs to be appended to the existing label, else false.</param>
    Public Sub label_prop(ByVal myshape As Shape, ByVal propname As String, ByVal append As Boolean)
        'if append = true then show on separate line for this to work horizontal alignment needs to be set to 0
        Dim a_string As String
        Dim start_pt As Long
        Dim label_length As Long
        Dim characters As Characters
        characters = myshape.Characters
        If (append = True) Then start_pt = characters.CharCount Else start_pt = 0

        ' The property's current value is read as text only to learn its length, which sizes the
        ' range the field goes into.
        a_string = myshape.Cells(propname & ".Value").ResultStr("")

        label_length = Len(a_string)
        characters.Begin = start_pt
        characters.End = start_pt + label_length
        ' A field bound to the property, with format 0, is inserted instead of fixed text, so the
        ' label shows the property's value rather than a copy made now.
        characters.AddCustomFieldU(propname, 0)
    End Sub

#Region "FMC Shelf Code"


    ''' <summary>
    ''' Object to store a shelfs stack and location.
    ''' </summary>
    ''' <remarks></remarks>
    Structure FMCShelfCoordinates
        ''' <summary>
        ''' The stack letter; FMCLoopboxLocation treats "A" as one stack and every other value as
        ''' stack B.
        ''' </summary>
        Dim Location As String
        ''' <summary>
        ''' The position within the stack; FMCLoopboxLocation maps values 1 to 10.
        ''' </summary>
        Dim BoxNumber As Long
    End Structure
    ''' <summary>
    ''' Object to store a shelfs coordinates on the sheet.
    ''' </summary>
    ''' <remarks></remarks>
    Structure ShelfCoordinates
        Dim Row As Long
        Dim Column As Long
    End Structure
    ''' <summary>
    ''' Object store a Loop box coordinates.
    ''' </summary>
    ''' <remarks></remarks>
    Structure FMCLoopBoxCoords
        ''' <summary>
        ''' The row and column pair produced by FMCLoopboxLocation.
        ''' </summary>
        Dim row As Long
        Dim column As Long
    End Structure

    ''' <summary>
    ''' Dictionary to store a shelfs stack and location, with the key being the shelf id.
    ''' </summary>
    ''' <remarks></remarks>
    Friend fmcStackCoordinates As New Dictionary(Of Long, FMCShelfCoordinates)
    ''' <summary>
    ''' Dictionary to store a shelf coordinates with the key being the loop address. (pci slot, chain ID)
    ''' </summary>
    ''' <remarks></remarks>
    Friend loopaddress As New Dictionary(Of String, ShelfCoordinates)

    ''' <summary>
    '''  Returns a coordinate box of type FMCLoopBoxCoords for a given box number and Location (Stack) on the page.
    ''' </summary>
    ''' <param name="boxNumber">box number to get the coordinates of.</param>
    ''' <param name="location">Stack in which the box shoule be (A or B)</param>
    ''' <returns>FMCLoopBoxCoords for the given box number and Location(Stack)</returns>
    ''' <remarks></remarks>
    Public Function FMCLoopboxLocation(ByVal boxNumber As Long, ByVal location As String) As FMCLoopBoxCoords
        ' Both adjustments start at 1, so a box number outside 1 to 10 gives row 1, column 1 in
        ' either stack.
        Dim rowAdjust As Long = 1 ' in visio shape values.
        Dim toReturn As FMCLoopBoxCoords
        Dim columnAdjust As Long = 1 'in visio shape values

        ' Only the exact string "A" selects this table; every other value, including an empty
        ' string, uses the stack B table.
        If location = "A" Then 'We need to add rows and columns to shelf stack A.
            ' In stack A, boxes 1 to 3 take rowAdjust 1, 2, 3 with columnAdjust 1, and boxes 4 to
            ' 6 repeat 1, 2, 3 with columnAdjust 6. Boxes 7 to 10 all take rowAdjust 1 with
            ' columnAdjust 2, 5, 3, 4, filling the space between.
            Select Case boxNumber
                Case 1
                    rowAdjust = 1
                    columnAdjust = 1
                Case 2
                    rowAdjust = 2
                    columnAdjust = 1
                Case 3
                    rowAdjust = 3
                    columnAdjust = 1
                Case 4
                    rowAdjust = 1
                    columnAdjust = 6
                Case 5
                    rowAdjust = 2
                    columnAdjust = 6
                Case 6
                    rowAdjust = 3
                    columnAdjust = 6
                Case 7
                    rowAdjust = 1
                    columnAdjust = 2
                Case 8
                    rowAdjust = 1
                    columnAdjust = 5
                Case 9
                    rowAdjust = 1
                    columnAdjust = 3
                Case 10
                    rowAdjust = 1
                    columnAdjust = 4
            End Select
        Else ' for B
            ' Stack B mirrors A: boxes 1 to 6 count 6, 5, 4 where A counts 1, 2, 3, and boxes 7 to
            ' 10 use rowAdjust 6 where A uses 1, with the same columnAdjust values.
            Select Case boxNumber
                Case 1
                    rowAdjust = 6
                    columnAdjust = 1
                Case 2
                    rowAdjust = 5
                    columnAdjust = 1
                Case 3
                    rowAdjust = 4
                    columnAdjust = 1
                Case 4
                    rowAdjust = 6
                    columnAdjust = 6
                Case 5
                    rowAdjust = 5
                    columnAdjust = 6
                Case 6
                    rowAdjust = 4
                    columnAdjust = 6
                Case 7
                    rowAdjust = 6
                    columnAdjust = 2
                Case 8
                    rowAdjust = 6
                    columnAdjust = 5
                Case 9
                    rowAdjust = 6
                    columnAdjust = 3
                Case 10
                    rowAdjust = 6
                    columnAdjust = 4
            End Select
        End If
        ' The result's column gets rowAdjust and its row gets columnAdjust. So box 4 in stack A
        ' returns row 6, column 1, and box 2 in stack B returns row 1, column 5.
        toReturn.column = rowAdjust
        toReturn.row = columnAdjust
        Return toReturn
    End Function

#End Region

#Region "PCI CARD"

    ''' <summary>
    ''' Draws the PCI Cards
    ''' </summary>
    ''' <param name="frow">FilerRow of the head contianing the pci information</param>
    ''' <remarks></remarks>
    Public Sub DrawPCICards(ByVal frow As FilerDataSet.FilerRow, ByVal ControllerShape As Shape)
        Dim cardReader As FilerDataSet.PCICardsRow
        Dim IOXMShape As Shape = Nothing
        ' Any model ending in E, which also covers every model ending in AE, looks up its IOXM
        ' shape by hostname. add_IOXM_module must have registered that shape first; otherwise
        ' IOXMShape stays Nothing.
        If frow.Model.EndsWith("AE") Or frow.Model.EndsWith("E") Then
            IOXMModuleShapes.TryGetValue(frow.Hostname, IOXMShape)
        End If


        For Each cardReader In frow.GetPCICardsRows
            ' On such models, slots above 2 go to the IOXM shape. Slots 1 and 2, and every slot on
            ' other models, go to the controller shape. A Nothing IOXM shape makes DrawCard's cell
            ' lookup fail, which ends in its message box.
            If (frow.Model.EndsWith("AE") Or frow.Model.EndsWith("E")) And cardReader.Slot > 2 Then
                DrawCard(IOXMShape, frow.Hostname, cardReader.CardDescription, cardReader.Slot)
            Else
                DrawCard(ControllerShape, frow.Hostname, cardReader.CardDescription, cardReader.Slot)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the card shape and connects to the head of given slot number.
    ''' </summary>
    ''' <param name="myShape">head object to which the card will be connected to</param>
    ''' <param name="Card">Card object to be drawn</param>
    ''' <param name="Slot">Slot number the card is to be connected to</param>
    Public Sub DrawCard(ByVal myShape As Shape, ByVal Controller As String, ByVal Card As String, ByVal Slot As Long)
        Dim CardShape As Shape = Nothing
        Dim input_token1, input_token2 As String
        ' The connection cell names come from the slot number; slot 3 gives Connections.PCI3Begin
        ' and Connections.PCI3End. The target shape must have those rows, or CellsU throws.
        input_token1 = "Connections.PCI" & Slot & "Begin"
        input_token2 = "Connections.PCI" & Slot & "End"


        'name of can be out of three - x1074a / x1920 / x2064a / _x1938a-r5 / x2065a
        Console.WriteLine("PCI Card: " & Card)

        Try
            ' makeCardShape drops the card at 0, 0; its real position comes only from the gluing
            ' below.
            CardShape = makeCardShape(Card)
            Dim cardBeginX As Cell = CardShape.CellsU("BeginX")
            Dim inputToken1Cell As Cell = myShape.CellsU(input_token1)

            ' Gluing both ends to the slot's begin and end points makes the card span that slot
            ' and move with the head shape.
            cardBeginX.GlueTo(inputToken1Cell)

            Dim cardEndX As Cell = CardShape.CellsU("EndX")
            Dim inputToken2Cell As Cell = myShape.CellsU(input_token2)
            cardEndX.GlueTo(inputToken2Cell)
            ' The key is the hostname and slot joined by a colon, such as node1:3. A second card
            ' for the same host and slot makes Add throw after the card is already glued, so that
            ' card stays on the page.
            PCICardShapes.Add(Controller & ":" & Slot, CardShape)
        Catch ex As Exception
            ' Any failure inside the Try, such as a missing master, a missing connection row or a
            ' duplicate key, is reported only by this message box. A card shape already dropped
            ' is removed, so no unglued card is left on the page, and the sub returns normally.
            If CardShape IsNot Nothing Then CardShape.Delete()
            MsgBox("An internal error occur while generating the output, " & _
                    "Please try again later. If the problem persists, " & _
                    "please contact Synergy support team")
        End Try

    End Sub


    Public Function makeCardShape(ByVal CardDescription As String) As Shape
        Dim CardShape As Shape
        Dim CardName As String
        ' Descriptions must match exactly. The dual-port SAS and SAS initiator cards share one
        ' master, as do the quad-port pair.
        Select Case CardDescription
            Case "FC Initiator (Dual Port)"
                CardName = "X2055A vertical" 'SAN-CON issue

            Case "FC Initiator (Quad Port)"
                CardName = "X2054A vertical" 'SAN-CON issue

            Case "FC Target (Quad Port)"
                CardName = "X1130A vertical" 'SAN-DATA issue

            Case "Ethernet (Dual Port)"
                CardName = "X1038 vertical" 'LAN-CON issue

            Case "Ethernet (Quad Port)"
                CardName = "X1049A right" 'LAN-CON issue

            Case "FC Target (Dual Port)"
                CardName = "X1128 vertical" 'SAN-DATA issue

            Case "Ethernet (Single Port)"
                CardName = "X1005A vertical"

            Case "SAS (Dual Port)"
                CardName = "X2062A vertical" 'SAS, but no shelf for this

            Case "SAS Initiator (Dual Port)"
                CardName = "X2062A vertical" 'SAS, but no shelf for this

            Case "SAS (Quad Port)"
                CardName = "X2065A vertical" 'SAS, but no shelf for this

            Case "SAS Initiator (Quad Port)"
                CardName = "X2065A vertical" 'SAS, but no shelf for this

            Case "Performance Accelerator Module"
                CardName = "X1937A r5 vertical"

            Case "NVRAM"
                CardName = "X3147"

            Case "iSCSI Target (Dual Port)"
                CardName = "X1029B vertical"

            Case "SCSI-LCD"
                CardName = "X2027B vertical"

            ' Any unknown description gets the same master as the dual-port FC initiator, so
            ' CardName is always assigned before the drop.
            Case Else
                CardName = "X2055A vertical"
        End Select
        ' The master name must exist in iocard_Stencil or ItemU throws; when called from DrawCard,
        ' that error lands in DrawCard's Catch.
        CardShape = currentPageObj.Drop(iocard_Stencil.Masters.ItemU(CardName), 0, 0)
        Return CardShape
    End Function
#End Region

#Region "lines"

    'This draw the jog routing chart

    ''' <summary>
    ''' Draws the FC connection form shelf modules to Controller
    ''' </summary>
    ''' <param name="ModuleShape">shelf module shape</param>
    ''' <param name="shelfModuleConnectionPoint">shelf module connection point</param>
    ''' <param name="ControllerShape">head object shape</param>
    ''' <param name="controllerConnectionPoint">controller side connection point</param>
    ''' <param name="Color">color of the line. (Blue, Orange)</param>
    ''' <param name="row">row in which the shelf is located in the stack</param>
    ''' <param name="col">col in which the shelf is located in the stack</param>
    ''' <param name="shelfID">logical shelfID</param>
    ''' <remarks></remarks>
    Public Sub DrawFCLine2(ByVal ModuleShape As Shape, _
                            ByVal shelfModuleConnectionPoint As String, _
                           ByVal ControllerShape As Shape, _
                           ByVal controllerConnectionPoint As String, _
                           ByVal Color As String, _
                           ByVal row As Long, _
                           ByVal col As Long, _
                           Optional ByVal shelfID As Long = 1, _
                           Optional ByVal moduleName As String = "A")
        Dim myLine As Shape


        ' Only the exact value "Blue" selects the blue master; every other value, including an
        ' empty string, gets the orange one.
        If Color = "Blue" Then
            myLine = currentPageObj.Drop(ess_Stencil.Masters.ItemU("Blue.Jog Interconn"), 1, 5) 'drops - at random place
        Else
            myLine = currentPageObj.Drop(ess_Stencil.Masters.ItemU("OrangeJog Interconn"), 1, 5) 'drops - at random place
        End If


        'two end points are module shelf connection point and head shape connection point
        myLine.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowLine, VisCellIndices.visLineColor).FormulaU = Color

        Dim start_x As Double
        Dim BeginXCell As Cell = myLine.CellsU("BeginX")
        Dim modeModuleCon As Cell = ModuleShape.CellsU(shelfModuleConnectionPoint)
        ' The begin end is glued to the shelf module point and the end to the controller point, so
        ' the line follows both shapes when either moves.
        BeginXCell.GlueTo(modeModuleCon)

        Dim EndXCell As Cell = myLine.CellsU("EndX")
        Dim controllerConnection As Cell = ControllerShape.CellsU(controllerConnectionPoint)
        EndXCell.GlueTo(controllerConnection)


        ' The offsets are in inches: 8 on the positive side and 6.75 on the negative side. Each
        ' column step adds 0.25, and each shelf after the first adds 5.25 (2 + 3.25).
        Dim positiveShift As Double = 8
        Dim negativeShift As Double = positiveShift - 1.25

        ' Module A's default of 8 survives only when row is neither 1 nor 2; in that case module B
        ' keeps the Double default of 0.
        If moduleName = "A" Then start_x = positiveShift

        ' Row 1 gives positive offsets and row 2 gives negative ones. Row 1, col 1, shelf 1 gives
        ' 7.75 for module A and 8.25 for module B; row 2, col 4, module B, shelf 1 gives -6.75 +
        ' 0.25 = -6.5.
        If (row = 1) And (col < 3) And moduleName = "A" Then
            start_x = positiveShift - (0.25 * col) + ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 1 And col >= 3 And moduleName = "A" Then
            start_x = negativeShift + (0.25 * (col - 3)) + ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 1 And col < 3 And moduleName = "B" Then
            start_x = positiveShift + (0.25 * col) + ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 1 And col >= 3 And moduleName = "B" Then
            start_x = negativeShift + (0.25 * (col - 3)) + ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 2 And col < 3 And moduleName = "A" Then
            start_x = -positiveShift - (0.25 * col) - ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 2 And col >= 3 And moduleName = "A" Then
            start_x = -negativeShift + (0.25 * (col - 3)) - ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 2 And col < 3 And moduleName = "B" Then
            start_x = -positiveShift + (0.25 * col) - ((shelfID - 1) * (2 + 3.25))
        ElseIf row = 2 And col >= 3 And moduleName = "B" Then
            start_x = -negativeShift + (0.25 * (col - 3)) - ((shelfID - 1) * (2 + 3.25))
        End If
        ' Every shelf after the first is pulled back 1.5; row 1, col 0, module A, shelf 2 gives 8
        ' + 5.25 - 1.5 = 11.75.
        If shelfID > 1 Then start_x = start_x - 1.5

        ' The number becomes an inch formula. Replacing commas with periods keeps it valid where
        ' the culture writes decimals with a comma, so 7,75in becomes 7.75in.
        myLine.CellsSRC(9, 1, 1).FormulaU = (start_x & "in").Replace(",", ".")

        ' Bringing the line to the front keeps the cable drawn over the shelf and head shapes it
        ' connects.
        myLine.BringToFront()

    End Sub

    'This draw the jog routing chart for FMC
    ''' <summary>
    ''' Draws the jog routing chart for FMC to Controller
    ''' </summary>
    ''' <param name="ModuleShape">shelf module shape</param>
    ''' <param name="shelfModuleConnectionPoint">shelf module connection point</param>
    ''' <param name="ControllerShape">head shape object.</param>
    ''' <param name="controllerConnectionPoint">controller side connection point</param>
    ''' <param name="Color">color of the line (Blue, Orange)</param>
    ''' <remarks></remarks>
    Public Sub DrawFCLineFMC(ByVal ModuleShape As Shape, _
                            ByVal shelfModuleConnectionPoint As String, _
                           ByVal ControllerShape As Shape, _
                           ByVal controllerConnectionPoint As String, _
                           ByVal Color As String)

        Dim myLine As Shape

        ' Uses the same colour choice as DrawFCLine2, but sets no colour formula and no offset, so
        ' the line keeps the master's own routing.
        If Color = "Blue" Then
            myLine = currentPageObj.Drop(ess_Stencil.Masters.ItemU("Blue.Jog Interconn"), 1, 5) 'drops - at random place
        Else
            myLine = currentPageObj.Drop(ess_Stencil.Masters.ItemU("OrangeJog Interconn"), 1, 5) 'drops - at random place
        End If

        'two end points are module shelf connection point and head shape connection point

        Dim BeginXCell As Cell = myLine.CellsU("BeginX")
        Dim modeModuleCon As Cell = ModuleShape.CellsU(shelfModuleConnectionPoint)
        ' The glue order matches DrawFCLine2: the begin end goes on the shelf module, the end on
        ' the controller.
        BeginXCell.GlueTo(modeModuleCon)

        Dim EndXCell As Cell = myLine.CellsU("EndX")
        Dim controllerConnection As Cell = ControllerShape.CellsU(controllerConnectionPoint)
        EndXCell.GlueTo(controllerConnection)


        myLine.BringToFront()

    End Sub

    ''' <summary>
    ''' Draws the ISL line for FMC
    ''' </summary>
    ''' <param name="ModuleShape">shelf module shape</param>
    ''' <param name="shelfModuleConnectionPoint">shelf module connection point</param>
    ''' <param name="ControllerShape">the head shape object</param>
    ''' <param name="controllerConnectionPoint">giving the left connection point</param>
    ''' <remarks></remarks>
    Public Sub Draw_ISL_line_FMC(ByVal ModuleShape As Shape, _
                            ByVal shelfModuleConnectionPoint As String, _
                           ByVal ControllerShape As Shape, _
                           ByVal controllerConnectionPoint As String, _
                           ByVal Color As String)
        Dim myLine As Shape

        ' Always uses the red master; the Color parameter is not read anywhere in this sub.
        myLine = currentPageObj.Drop(ess_Stencil.Masters.ItemU("Red.Flexi Interconn"), 1, 5) 'drops - at random place

        'two end points are module shelf connection point and head shape connection point
        Dim BeginXCell As Cell = myLine.CellsU("BeginX")
        Dim modeModuleCon As Cell = ModuleShape.CellsU(shelfModuleConnectionPoint)
        BeginXCell.GlueTo(modeModuleCon)

        Dim EndXCell As Cell = myLine.CellsU("EndX")
        Dim controllerConnection As Cell = ControllerShape.CellsU(controllerConnectionPoint)
        EndXCell.GlueTo(controllerConnection)
        'How to make line with a specific length, No adjustments required for this. we can set it to in beginning. 
        myLine.CellsSRC(9, 0, 0).FormulaU = "Width"
        myLine.CellsSRC(9, 0, 1).FormulaU = "1.5in"
        myLine.BringToFront()
    End Sub

#End Region


#Region "ESH Module"
    ''' <summary>
    ''' Adds ESH shelf module.
    ''' </summary>
    ''' <param name="myshape">Shelf where the module needs to be placed. (Connection Point)</param>
    ''' <param name="ShelfType">Shelf type</param>
    ''' <param name="ModuleSlot">Module letter(logical slot name). (A/B)</param>
    ''' <returns>Drawn Shelf module shape</returns>
    Public Function add_shelf_module(ByVal myshape As Shape, _
                                     ByVal ShelfType As String, _
                                     ByVal ModuleSlot As String) As Shape
        Dim input_token1, input_token2 As String
        input_token1 = "Connections.ModuleABegin"
        input_token2 = "Connections.ModuleAEnd"

        ' Uppercasing before the Select lets ds2246 match DS2246, since every case label is upper
        ' case.
        ShelfType = ShelfType.ToUpper
        Dim moduleShape As Shape
        ' Unknown shelf types keep the default ESH2 Module A, the same master as DS14-MK2-FC; the
        ' three DS4243 types share the DS4243 controller master.
        Dim ModuleName As String = "ESH2 Module A"
        Select Case ShelfType
            Case "DS14-MK2-FC"
                ModuleName = "ESH2 Module A"
            Case "DS14-MK4-FC"
                ModuleName = "ESH4 Module A"
            Case "DS14-MK2-AT"
                ModuleName = "AT-FCX Module A"
            Case "DS4243 SAS"
                ModuleName = "DS4243 controller"
            Case "DS4243 SATA"
                ModuleName = "DS4243 controller"
            Case "DS4243 SSD"
                ModuleName = "DS4243 controller"
            Case "DS2246"
                ModuleName = "IOM6 ModuleA"
        End Select
        ' The module is dropped at 0, 0 from the disks stencil and placed only by the gluing
        ' below.
        moduleShape = currentPageObj.Drop(disks_Stencil.Masters.ItemU(ModuleName), 0, 0)

        ' ModuleSlot is not uppercased, so only an exact "B" switches to the module B points; any
        ' other value, including a lower-case b, glues to the module A points.
        If ModuleSlot = "B" Then
            input_token1 = "Connections.ModuleBBegin"
            input_token2 = "Connections.ModuleBEnd"
        End If

        Dim beginXcell As Cell = moduleShape.CellsU("BeginX")
        Dim inputToken1Cell As Cell = myshape.CellsU(input_token1)
        beginXcell.GlueTo(inputToken1Cell)

        ' The beginXcell variable is reused for the module's EndX, which is glued to the matching
        ' End connection.
        beginXcell = moduleShape.CellsU("EndX")
        inputToken1Cell = myshape.CellsU(input_token2)
        beginXcell.GlueTo(inputToken1Cell)

        ' The returned module shape is the kind of shape the line routines take as ModuleShape for
        ' their begin end.
        Return moduleShape
    End Function

    'FAS32xx module
    ''' <summary>
    ''' Draws a FAS32xx IOXM Module
    ''' </summary>
    ''' <param name="myshape">The shelf object to where the module needs to be connected to. (Connection Point)</param>
    ''' <param name="frow">Head object which needs this shape</param>
    ''' <returns>Drawn IOXM module</returns>
    Public Function add_IOXM_module(ByVal myshape As Shape, ByVal frow As FilerDataSet.FilerRow) As Shape
        Dim input_token1, input_token2 As String
        Dim PCImoduleShape As Shape = Nothing

        ' The IOXM is always glued to the module B points, so the given shape must expose
        ' Connections.ModuleBBegin and Connections.ModuleBEnd.
        input_token1 = "Connections.ModuleBBegin"
        input_token2 = "Connections.ModuleBEnd"

        ' Only models starting with FAS32 get an IOXM. Other models return Nothing and register
        ' nothing, so DrawPCICards finds no IOXM shape for them.
        If frow.Model.StartsWith("FAS32") Then
            Dim IOXMModuleName As String = "FAS32xx IOXM"
            PCImoduleShape = currentPageObj.Drop(fas_Stencil.Masters.ItemU(IOXMModuleName), 0, 0)
            Dim beginXcell As Cell = PCImoduleShape.CellsU("BeginX")
            Dim inputToken1Cell As Cell = myshape.CellsU(input_token1)
            beginXcell.GlueTo(inputToken1Cell)

            beginXcell = PCImoduleShape.CellsU("EndX")
            inputToken1Cell = myshape.CellsU(input_token2)
            beginXcell.GlueTo(inputToken1Cell)
            ' The shape is registered by hostname for DrawPCICards. A second call for the same
            ' hostname throws from Add after the shape has already been dropped and glued, and
            ' nothing here catches it.
            IOXMModuleShapes.Add(frow.Hostname, PCImoduleShape)
        End If

        Return PCImoduleShape

    End Function

#End Region

    'Cabinet Showed in Rack Front View
    Friend front_cab(10) As Shape
    ''' <summary>
    ''' VB array bounds are upper indices, so front_cab holds 11 entries (0 to 10) and
    ''' front_cab_slots is 11 by 43, which makes index 42 valid.
    ''' </summary>
    Friend front_cab_slots(10, 42) As Shape

    '-----------------------------------------------
    'name of all shapes
    Friend ControllerShapes As New Dictionary(Of String, Shape)
    ''' <summary>
    ''' DrawCard fills this with keys made of the hostname and slot joined by a colon.
    ''' </summary>
    Friend PCICardShapes As New Dictionary(Of String, Shape)
    ''' <summary>
    ''' Keyed by hostname; add_IOXM_module writes it, and DrawPCICards reads it to route slots above
    ''' 2.
    ''' </summary>
    Friend IOXMModuleShapes As New Dictionary(Of String, Shape)
    Friend FCSwitchShapes As New Dictionary(Of String, Shape)
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Public CabinetCount As Long = 1

    Dim y_ptr As Double
    ''' <summary>
    ''' Set to 192 by the 8-cabinet, 7-cabinet and 12-inch-per-foot routines; the other page
    ''' routines leave it as it is.
    ''' </summary>
    Dim y_upper As Double
    ''' <summary>
    ''' Set to 18 by the same three routines that set y_upper.
    ''' </summary>
    Dim y_lower As Double
    Private _Shapes As Dictionary(Of String, Shape)
End Module
