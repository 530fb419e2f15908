Imports Microsoft.Office.Interop.Visio
Imports Microsoft.Office.Interop.Visio.VisSectionIndices
Imports Microsoft.Office.Interop.Visio.VisCellIndices
Imports Visio = Microsoft.Office.Interop.Visio
Imports CalreRix
Imports CalreRix.FilerDataSet

''' <summary>
''' Holds the Visio session shared by the view renderers. StartVisio fills the application, document
''' and stencil fields, the views and the helpers below drop shapes through them, and SaveVisio
''' writes docObj and then clears vizApp, so drawing calls must come between those two.
''' </summary>
Public Module VisioEngine

#Region "Private Variables"
    'Global Visio Variables
    Friend vizApp As Visio.Application
    Friend vizPages As Visio.Pages
    Friend vizFrontPage As Visio.Page
    Friend vizRearPage As Visio.Page
    Friend docsObj As Visio.Documents
    ''' <summary>
    ''' The document created from the rack template in StartVisio, and the one SaveVisio writes to
    ''' disk.
    ''' </summary>
    Friend docObj As Visio.Document
    ''' <summary>
    ''' Set at the end of StartVisio from the active document's pages, after the template and
    ''' stencils are open.
    ''' </summary>
    Friend pagesObj As Visio.Pages

    ''' <summary>
    ''' These stencils are opened read-only and docked by open_stencils. make_border, make_head and
    ''' make_shelf look up their masters by name, so open_stencils must run before any of those
    ''' calls.
    ''' </summary>
    Friend disks_Stencil As Visio.Document
    Friend cab_Stencil As Visio.Document
    Friend ess_Stencil As Visio.Document
    Friend fas_Stencil As Visio.Document
    Friend iocard_Stencil As Visio.Document
    Friend basic_Stencil As Visio.Document
    Friend brocade_Stencil As Visio.Document
    Friend vSeries_Stencil As Visio.Document

    ' Reference to visio class that handles rendering rear views
    Private rearView As Visio_RearView

    ''' <summary>
    ''' Only created in advanced mode. Its check boxes choose which views are drawn, and its
    ''' drStorageSystem supplies the filers for the rear views.
    ''' </summary>
    Friend VizOptions As VisioOutputOptions

#End Region

#Region "GLOBAL Public Vars"
    'Reference to active page
    Public currentPageObj As Page

    ''' <summary>
    ''' Only assigned in the advanced path, from the options dialog. The standard path leaves it as
    ''' it was.
    ''' </summary>
    Public drStorageSystem() As StorageSystemRow

#End Region

#Region "Constants"

    '-- Globals --   
    Public Const color_light_yellow As String = "RGB(255,255,170)"
    ''' <summary>
    ''' Colours are Visio formula strings: some are RGB() expressions and some are bare numbers.
    ''' </summary>
    Public Const color_tan As String = "RGB(255,204,153)"
    Public Const color_lightblue As String = "RGB(108,108,255)"
    Public Const color_blue2 As String = "RGB(18,18,255)"
    Public Const color_lightgreen As String = "RGB(51,153,102)"
    Public Const color_hotpink As String = "RGB(255,153,204)"
    Public Const color_yellow As String = "5"
    Public Const color_lightgreen2 As String = "RGB(204,255,204)"
    Public Const color_orange As String = "RGB(255,153,0)"
    Public Const color_grey As String = "14"
    Public Const color_white As String = "1"
    Public Const color_black As String = "0"

    Public Const lun_margin_top As Double = 0.5     '0.25 original  (0.5 for labeled bins, _+8 ,etc)
    Public Const lun_margin_bottom As Double = 0.4  '.3 original
    Public Const lun_margin_left As Double = 0  'merged with .08
    Public Const lun_margin_right As Double = 0
    Public Const lun_h As Double = 2.8  '2home_v
    Public Const volume_columns As Long = 3
    Public Const vol_spacing As Double = 1   '(1 for spanning.5,24-) 1 for old large format 1.2
    Public Const text_h As Double = 2    '.12 for 8.5x11! 1.1original large format
    Public Const vol_w As Double = 72
    Public Const max_y As Double = 192
    Public Const min_y As Double = 20

    Public Const fmc_startx As Double = 6  ' Shaft of fmc_v, not body
    Public Const fmc_starty As Double = 12.5
#End Region


#Region "Shared Variables and Constants"
    ''' <summary>
    ''' Worked out once, when the module is first used. It ends in a backslash, so open_stencils
    ''' only appends bare file names to it.
    ''' </summary>
    Private VisioStencilDir As String = CalreRix.ASPEN_Util.GetPluginDirectory() & "\VisioStencils\"


#End Region

#Region "Reformatting SUBROUTINES"


    ''' <summary>
    ''' Has two paths, chosen by Feature_Advanced. The standard path draws only the front view and
    ''' logs metric 6. The advanced path shows the options dialog, draws the checked views and logs
    ''' metric 1. Both paths start Visio before drawing, save afterwards and then show any
    ''' disclaimers.
    ''' </summary>
    Public Sub RunVisioOutput(ByVal proj As CalreRix.SDSProject)

        Dim dsFiler As FilerDataSet = proj.FilerDS

        Dim timer As New Stopwatch()
        ' The front view is built before Visio starts, so its constructor runs even when
        ' StartVisio fails or the dialog is cancelled.
        Dim frontView = New Visio_FrontView_V2(proj)
        ' Set only after the save and the metrics log both finish without an exception. It gates
        ' the site-audit disclaimer.
        Dim complete As Boolean = False
        ' Becomes True only once rear views have been drawn, and adds the PCI-card note to the
        ' closing message.
        Dim PCIdisclaimer As Boolean = False
        If CalreRix.SDS_Globals.Feature_Advanced = False Then
            Try
                timer.Start()
                ' StartVisio has already reported the failure. Returning here skips the
                ' disclaimers as well.
                If StartVisio() = False Then
                    Return
                End If

                'DO FRONT
                frontView.DoFrontView()

                ' SaveVisio also opens Explorer on the folder, so the folder appears before the
                ' timing box. The time shown includes the save.
                SaveVisio(proj.CustomerName, proj.ProjectName)
                timer.Stop()
                ' ElapsedMilliseconds / 1000 is floating division, so 2500 ms shows as 2.5.
                MsgBox("Visio Completed in: " & timer.ElapsedMilliseconds / 1000)

                complete = True
                CalreRix.SDSMetricsLog.logSDSMetrics(6, proj.CustomerName, proj.ProjectName)
            Catch ex As Exception
                ' complete stays False after an exception, and PCIdisclaimer is never set on this
                ' path, so no disclaimer follows.
                ASPEN_Util.HandleEx(ex)
            End Try
        Else
            VizOptions = New VisioOutputOptions(dsFiler)

            ' Cancelling the dialog exits before Visio is started, so nothing is drawn or saved.
            If Not VizOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Try
                timer.Start()

                If StartVisio() = False Then
                    Return
                End If

                drStorageSystem = VizOptions.drStorageSystem

                If VizOptions.CB_CabinetView.Checked Then frontView.DoFrontView()

                If VizOptions.CB_RearView1.Checked Then


                    ' Draws one rear view per selected filer. The rearView field is replaced on
                    ' each pass.
                    For Each filer As StorageSystemRow In drStorageSystem

                        ' The null test must come first, because reading a null column on a typed
                        ' DataSet row throws. A null value falls through to the general rear view.
                        If Not filer.IsFabricMetroClusterNull AndAlso filer.FabricMetroCluster Then
                            rearView = New Visio_RearView_FMC(proj, filer)
                        Else
                            ' Can use General rear view
                            rearView = New Visio_RearView_General(proj, filer)

                        End If

                        rearView.DoRearView()
                    Next
                    ' Set once the rear-view option is checked, even when the filer selection is
                    ' empty.
                    PCIdisclaimer = True

                End If
                ' Add code to logical - Shelf layout (Limit of 8 - no 9s)
                If VizOptions.CB_LogicalStorageView.Checked Then
                    ' Receives the whole project, not the filers selected in the dialog.
                    Visio_LogicalView.DoLogicalView(proj)
                End If


                SaveVisio(proj.CustomerName, proj.ProjectName)
                timer.Stop()
                MsgBox("Visio Completed in: " & timer.ElapsedMilliseconds / 1000)

                complete = True
                CalreRix.SDSMetricsLog.logSDSMetrics(1, proj.CustomerName, proj.ProjectName)
            Catch ex As Exception
                ASPEN_Util.HandleEx(ex)
            End Try
        End If

        ' The site-audit text appears only after a completed run whose filer data has at least one
        ' shelf with Existing true. In that case the PCI note is appended when rear views were
        ' drawn. With no existing shelves, rear views show the PCI note on its own.
        If complete AndAlso dsFiler.DiskShelf.Select("Existing = true").Length > 0 Then
            Dim str As String = ""
            str = str & "A site audit is required to determine actual shelf position and cabling. " & vbNewLine & vbNewLine
            str = str & "This diagram was produced from AutoSupport content. We can determine which shelves are connected to which loops, and which loops are connected to which controller ports. " & vbNewLine & vbNewLine
            str = str & "We cannot determine the order of shelves in a loop , or their physical position in the rack. The shelves in the loop are drawing in an order of shelf number."
            If PCIdisclaimer Then
                str = str & vbNewLine & vbNewLine & "PCI Cards rendered in this drawing may not accurately reflect the part numbers that are compatible with this platform."
            End If
            MsgBox(str, MsgBoxStyle.OkOnly, "Disclaimer")
        ElseIf PCIdisclaimer Then
            MsgBox("PCI Cards rendered in this drawing may not accurately reflect the part numbers that are compatible with this platform.")
        End If
        Return
    End Sub

    ''' <summary>
    ''' Each step reports its own failure and returns False, so callers stop before drawing. Fields
    ''' assigned by earlier steps of a failed call keep their values.
    ''' </summary>
    Friend Function StartVisio() As Boolean

        Try
            ' The empty server name starts a local instance through COM. If Visio is missing, this
            ' throws and lands in the Catch.
            vizApp = CreateObject("visio.application", "")
        Catch ex As Exception
            ASPEN_Util.HandleEx("Cannot Start Microsoft Visio.")
            Return False
        End Try

        ' Covers a creation call that returns Nothing instead of throwing.
        If vizApp Is Nothing Then
            MsgBox("Cannot start Visio. Microsoft Visio must be installed in order to generate Visio Diagrams!")
            Return False
        End If

        docsObj = vizApp.Documents
        Try
            docObj = docsObj.Add(VisioStencilDir & "\Rack_U.vst")
        Catch ex As Exception
            ASPEN_Util.HandleEx("Cannot find default Visio template.")
            Return False
        End Try

        Try
            ' Any stencil file that fails to open aborts the start. The exception message is added
            ' to the report.
            open_stencils()
        Catch ex As Exception
            ASPEN_Util.HandleEx("Cannot open Visio Stencils." & vbLf & ex.Message)
            Return False
        End Try
        pagesObj = vizApp.ActiveDocument.Pages
        Return True

    End Function

    ''' <summary>
    ''' Saves to "&lt;save dir&gt;Visio\&lt;customer&gt;_&lt;project&gt;.vsd" using trimmed names,
    ''' so customer " Cust " with project "Proj" gives "Cust_Proj.vsd".
    ''' </summary>
    Friend Sub SaveVisio(ByVal customerName As String, ByVal projectName As String)

        Dim VisioDir As String = ASPEN_Util.GenerateSaveDirStandAlone(customerName, projectName) & "Visio\"
        Dim Filename As String = VisioDir & Trim(customerName) & "_" & Trim(projectName) & ".vsd"
        ' The folder is created first so that SaveAs has a directory to write into.
        If System.IO.Directory.Exists(VisioDir) = False Then System.IO.Directory.CreateDirectory(VisioDir)

        Try
            ' A SaveAs exception is passed on to the caller, so Explorer does not open.
            docObj.SaveAs(Filename)
        Catch ex As Exception
            Throw
        End Try
        ' Only the module's reference is dropped. Nothing here closes the document or the Visio
        ' window.
        vizApp = Nothing

        ' The path is wrapped in quotes so a folder name with spaces reaches Explorer as one
        ' argument; its trailing backslash is dropped, or it would escape the closing quote.
        System.Diagnostics.Process.Start("explorer.exe", """" & VisioDir.TrimEnd("\"c) & """")
    End Sub

    ''' <summary>
    ''' Drops the title border at (62.4, 50.4). It fills custom-property rows 0, 1 and 2 with the
    ''' project, the title and "1", each wrapped in quotes as a Visio string literal. The single
    ''' undo scope makes all three writes undo as one step.
    ''' </summary>
    Public Function make_border(ByVal obj As Visio.Page, ByVal project As String, ByVal title As String) As Visio.Shape
        Dim shapeObj As Visio.Shape
        shapeObj = obj.Drop(ess_Stencil.Masters.ItemU("Small Title Border"), 62.4, 50.4)
        Dim undoScopeID As Long
        undoScopeID = vizApp.BeginUndoScope("Custom Properties")
        ' Storage:
        Dim index As Long = 0
        Dim formula As String = """" & project & """"
        shapeObj.CellsSRC(visSectionProp, index, visCustPropsValue).FormulaU = formula
        index = 1
        formula = """" & title & """"
        shapeObj.CellsSRC(visSectionProp, index, visCustPropsValue).FormulaU = formula
        index = 2
        formula = """" & "1" & """"
        shapeObj.CellsSRC(visSectionProp, index, visCustPropsValue).FormulaU = formula
        vizApp.EndUndoScope(undoScopeID, True)

        Return shapeObj
    End Function

    ' draws the head of the storage system and returns the visio shape object
    Public Function make_head(ByVal obj As Object, ByVal model As String) As Visio.Shape
        Dim rtnShape As Visio.Shape = Nothing
        Dim headstr As String = Nothing
        Dim shapeObj As Visio.Shape = obj
        ' Master names default to "<model> front". FAS31x0, FAS32* and FAS62* use the bare model
        ' name, so "FAS3170" gives master "FAS3170". For V models, V3040 maps to V3020 and V3160
        ' to V3140. V31x0, V32* and V62* then use the bare name, and any other V model uses
        ' "<model> Controller": V3160 gives "V3140", while V3040 gives "V3020 Controller". A model
        ' starting with neither FAS nor V draws nothing and returns Nothing.
        model = ASPEN_Util.ConvertToVisioStencilModelName(model)
        headstr = model & " front"
        If model.StartsWith("FAS") Then
            ' 2150 does not have a head front
            If model Like "FAS31[0-9]0" Or model.StartsWith("FAS32") Or model.StartsWith("FAS62") Then
                headstr = model
            End If
            If fas_Stencil.Masters.ItemU(headstr) Is Nothing Then
                ASPEN_Util.HandleEx("Cannot find stencil for controller model: " & model)
            End If
            rtnShape = shapeObj.Drop(fas_Stencil.Masters.ItemU(headstr), 0, 0)
        ElseIf model.StartsWith("V") Then
            If model = "V3040" Then
                model = "V3020"
            ElseIf model = "V3160" Then
                model = "V3140"
            End If
            If model Like "V31[0-9]0" Or model.StartsWith("V32") Or model.StartsWith("V62") Then
                headstr = model
            Else
                headstr = model & " Controller"
            End If
            If vSeries_Stencil.Masters.ItemU(headstr) Is Nothing Then
                ASPEN_Util.HandleEx("Cannot find stencil for controller model: " & model)
            End If
            rtnShape = shapeObj.Drop(vSeries_Stencil.Masters.ItemU(headstr), 0, 0)
        End If
        Return rtnShape
    End Function

    ' draws a disk shelf and returns the visio shape object
    Public Function make_shelf(ByVal obj As Object, ByVal DiskModel As String, ByVal ShelfModel As String, ByVal shelfid As Integer) As Visio.Shape
        ' The shelf master starts as "DS14 mk2 FC". A disk model that starts with a digit and
        ' contains "A " selects the AT shelf. The second If block runs afterwards, so the DS4243
        ' variants and DS2246 override that choice.
        Dim shelf_str As String = "DS14 mk2 FC"
        Dim undoScopeID As Long
        Dim count As Integer
        Dim id As String = Nothing
        Dim shape_obj As Visio.Shape = obj
        Dim new_shape As Visio.Shape = Nothing

        If DiskModel Like "[0-9]*A *" Then
            shelf_str = "DS14 mk2 AT"
        ElseIf ShelfModel = "DS14 mk4 FC" Then
            shelf_str = "DS14 mk4 FC"
        ElseIf ShelfModel = "DS14 mk2 FC" Then
            shelf_str = "DS14 mk2 FC"
        End If

        If ShelfModel = "DS4243 SAS" Then
            shelf_str = "DS4243"
        ElseIf ShelfModel = "DS4243 SATA" Then
            shelf_str = "DS4243"
        ElseIf ShelfModel = "DS4243 SSD" Then
            shelf_str = "DS4243"
        ElseIf ShelfModel = "DS2246" Then
            shelf_str = "DS2246 front"
        End If
        'ASSUMES WE WANT U BOX!!! 
        '60, 48
        new_shape = shape_obj.Drop(disks_Stencil.Masters.ItemU(Chr(34) & shelf_str & Chr(34)), 60, 48)
        undoScopeID = vizApp.BeginUndoScope("Custom Properties")
        count = 41
        ' ShelfID is set through its named cell, but the disk model is written by index into
        ' custom-property row 40. The shelf masters must therefore keep that property at row 40.
        new_shape.Cells("Prop.ShelfID.Value").FormulaU = Chr(34) & shelfid & Chr(34)
        count = 40
        new_shape.CellsSRC(visSectionProp, count, visCustPropsValue).FormulaU = Chr(34) & DiskModel & Chr(34)
        vizApp.EndUndoScope(undoScopeID, True)
        ' Sizing and label text are applied after the properties are set, so the label reflects
        ' the new values.
        label_shelf(new_shape, ShelfModel)
        Return new_shape
    End Function


    ''' <summary>
    ''' Glues the shape's BeginX and EndX to a pair of cabinet connection points, two per slot,
    ''' starting at row 4. Slot 3 uses rows 10 and 11. With OptionCabinetStartOffset = 1 every pair
    ''' moves down two rows, so slot 3 uses rows 8 and 9 and slot 0 uses rows 2 and 3.
    ''' </summary>
    Public Sub move_shape_to_cabinet(ByVal myshape As Visio.Shape, ByVal cab As Visio.Shape, ByVal slot As Integer)
        Dim undoScopeID As Long
        Dim slotct1 As Long
        Dim slotct2 As Long
        Dim cab_offset As Long
        undoScopeID = vizApp.BeginUndoScope("Move Object")
        cab_offset = 0
        'CABINET OFFSET IS ON!
        If SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then
            cab_offset = -1 * 2
        End If
        slotct1 = slot * 2 + 4 + cab_offset
        slotct2 = slot * 2 + 5 + cab_offset
        Dim shapeEndCell As Visio.Cell = myshape.CellsU("BeginX")
        Dim cabinetPointCell As Visio.Cell = cab.CellsSRC(visSectionConnectionPts, slotct1, visCnnctX)
        shapeEndCell.GlueTo(cabinetPointCell)
        shapeEndCell = myshape.CellsU("EndX")
        cabinetPointCell = cab.CellsSRC(visSectionConnectionPts, slotct2, visCnnctX)
        shapeEndCell.GlueTo(cabinetPointCell)
        vizApp.EndUndoScope(undoScopeID, True)
    End Sub

    ''' <summary>
    ''' Opens eight stencils. An exception from any of them propagates to StartVisio, which reports
    ''' it. Basic_U.vss is opened by bare name rather than from VisioStencilDir.
    ''' </summary>
    Public Sub open_stencils()
        Dim prop As Short = 6 'visOpenRO + visOpenDocked
        disks_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-Disk-Shelves.vss", prop)
        cab_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-Cabinets.vss", prop)
        ess_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-Essentials.vss", prop)
        fas_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-FAS-series.vss", prop)
        vSeries_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-V-series.vss", prop)
        iocard_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "GaldaLor-IO-cards.vss", prop)
        basic_Stencil = vizApp.Documents.OpenEx("Basic_U.vss", prop)
        brocade_Stencil = vizApp.Documents.OpenEx(VisioStencilDir & "Brocade-SAN.vss", prop)
    End Sub

    ''' <summary>
    ''' The Height factor is 2400 for shelves other than DS4243; DS4243 gets 5600 in advanced mode
    ''' and 4300 otherwise. The width test looks at the shelf model text passed in, not at the disk
    ''' model.
    ''' </summary>
    Public Sub label_shelf(ByVal shelf_shape As Visio.Shape, ByVal shelfmodel As String)
        'stretch box a bit.

        If shelfmodel.Contains("DS4243") = False Then
            shelf_shape.CellsSRC(9, 0, 1).FormulaU = "Height*2400"
        ElseIf SDS_Globals.Feature_Advanced Then
            shelf_shape.CellsSRC(9, 0, 1).FormulaU = "Height*5600"
        Else
            shelf_shape.CellsSRC(9, 0, 1).FormulaU = "Height*4300"
        End If

        If shelfmodel.Contains("AT") Then
            shelf_shape.CellsSRC(9, 0, 0).FormulaU = "Width*0.48"
        Else
            shelf_shape.CellsSRC(9, 0, 0).FormulaU = "Width*0.5"
        End If

        ' 1, 17, 5  Formula = TRUE
        shelf_shape.CellsSRC(1, 17, 5).FormulaU = "FALSE"
        ' 3, 0, 1   Formula = 1
        shelf_shape.CellsSRC(3, 0, 1).FormulaU = "1"

        ' DS4243 gets 8 pt and DS2246 gets 6 pt; other models keep the master's value.
        If shelfmodel.Contains("DS4243") Then
            shelf_shape.CellsSRC(3, 0, 7).FormulaU = "8 pt"
        ElseIf shelfmodel.Contains("DS2246") Then
            ' 3, 0, 7   Formula = 6 pt
            shelf_shape.CellsSRC(3, 0, 7).FormulaU = "6 pt"
        End If
        ' Checked last, so it overrides the model choice: a DS4243 in a drawing with seven
        ' cabinets gets 6 pt.
        If Visio_Utils.CabinetCount > 6 Then
            shelf_shape.CellsSRC(3, 0, 7).FormulaU = "6 pt"
        End If

        Visio_Utils.label_str(shelf_shape, "Disk Type:", False)
        Visio_Utils.label_prop(shelf_shape, "Prop.DiskSize", True)

        ' Only advanced mode adds a second line with the shelf ID that make_shelf stored.
        If SDS_Globals.Feature_Advanced Then
            Visio_Utils.label_str(shelf_shape, vbLf & "Shelf ID: ", True)
            Visio_Utils.label_prop(shelf_shape, "Prop.ShelfID", True)
        End If
    End Sub

#End Region


End Module
