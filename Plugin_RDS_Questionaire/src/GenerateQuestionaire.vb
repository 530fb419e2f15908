Imports System.IO
Imports CalreRix
Imports System.Windows.Forms


Module GenerateQuestionaire
    ''' <summary>
    ''' A relative path added straight onto the plugin directory, which is why it starts with a
    ''' backslash.
    ''' </summary>
    Public Const QuestionairePath As String = "\DocumentTemplates\RDS+ Discovery Questionnaire.xls"


    'Generate Questionaire
    Friend Sub GenerateQuestionaireFromTemplate(ByVal project As SDSProject)

        Dim savefilename As String

        Dim form As New frmQuestionaireOptions
        Dim range As Aspose.Cells.Range
        Dim worksheet As Aspose.Cells.Worksheet
        Dim savedir As String
        Dim myDB As New DBHelper(project.FilerDS)
        Dim customer = project.CustomerName
        Dim projectname = project.ProjectName

        ' The options dialog opens with the customer name filled in and the sales order blank.
        form.TextBox_CustomerName.Text = customer
        form.TextBox_SalesOrder.Text = ""
        Dim rst As DialogResult = form.ShowDialog()


        ' Cancelling the options dialog ends generation before the template is opened or anything
        ' is saved.
        If rst <> DialogResult.OK Then
            form.Dispose()
            Exit Sub
        End If
        Dim Modules() As String = {"Base", "SAN", "OSSV", "SnapMirror", "SnapVault", "MetroCluster", _
                    "Exchange_Base", "Exchange_Cluster", "Exchange_SMBR", "Exchange_DR", "Exchange_LCR_CCR", "Exchange_Backup", _
                    "SQL_Base", "SQL_DR", "SQL_BackupVTL"}
        Dim questionaire As New Aspose.Cells.Workbook
        Try
            ' Only FileNotFoundException is handled here, so any other failure to open the
            ' template reaches the caller.
            questionaire.Open(ASPEN_Util.GetPluginDirectory() & QuestionairePath)
        Catch e As FileNotFoundException
            MsgBox("Questionaire template is missing. Please contact Synergy group for help.")
            questionaire = Nothing
            form.Dispose()
            Exit Sub
        End Try
        'Process selection on title page
        For Each worksheet In questionaire.Worksheets
            ' The two front sheets always keep their visibility; every other sheet is shown only
            ' if form.isModuleEnabled returns true for that sheet's name.
            If (worksheet.Name = "Site Info") Then

            ElseIf worksheet.Name = "Title and Contents" Then
            Else
                worksheet.IsVisible = form.isModuleEnabled(worksheet.Name)
            End If
        Next
        'Process each page
        Dim modulename As String
        Dim isEnabled As Boolean
        Dim option1 As String
        Dim index1 As Long
        Dim cellvalues() As String
        Dim groupbox As System.Windows.Forms.GroupBox
        Dim checkbox As System.Windows.Forms.CheckBox


        For Each worksheet In questionaire.Worksheets
            If (worksheet.Name = "Site Info") Then
            ElseIf worksheet.Name = "Title and Contents" Then
            Else
                modulename = worksheet.Name
                ' Column A, rows 2 to 500, holds each question row's option tags; index 0 of this
                ' 499-row range is sheet row 2.
                range = questionaire.Worksheets(modulename).Cells.CreateRange("A2", "A500")

                For index1 = 0 To range.RowCount - 1
                    Dim tempstring As String

                    tempstring = range(index1, 0).Value
                    isEnabled = False
                    ' Rows with an empty tag cell or the tag "Qualification" are never hidden.
                    If ((Not tempstring Is Nothing) AndAlso tempstring <> "Qualification") Then

                        ' A tag joins option names with "+". For example, "X+Y" on sheet SAN looks
                        ' up checkboxes ModuleOption_Checkbox_SAN_X and
                        ' ModuleOption_Checkbox_SAN_Y inside the group box
                        ' RDSModule_Groupbox_SAN_Options.
                        cellvalues = tempstring.Split("+")
                        For Each option1 In cellvalues
                            groupbox = TryCast(form.Controls("RDSModule_Groupbox_" & modulename & "_Options"), System.Windows.Forms.GroupBox)

                            ' If a sheet has no matching group box, every option is skipped, so
                            ' none of its rows are hidden.
                            If groupbox Is Nothing Then
                                Continue For
                            End If
                            checkbox = TryCast(groupbox.Controls("ModuleOption_Checkbox_" & modulename & "_" & option1), System.Windows.Forms.CheckBox)
                            ' An option with no matching checkbox has no effect, so a row is
                            ' hidden when at least one of its listed options has an unchecked
                            ' checkbox.
                            If Not checkbox Is Nothing Then
                                If (Not checkbox.Checked) Then
                                    isEnabled = True
                                End If
                            End If

                        Next

                        If (isEnabled) Then
                            ' Row gives the cell's absolute sheet row rather than its offset
                            ' inside the range, so the correct row is hidden.
                            questionaire.Worksheets(modulename).Cells.HideRow(range(index1, 0).Row)
                        End If
                    End If
                Next
            End If

        Next

        form.Dispose()

        'Process other pages
        For Each worksheet In questionaire.Worksheets
            If (worksheet.Name = "Site Info") Then
            ElseIf worksheet.Name = "Title and Contents" Then
            Else
                ' Column A holds only the option tags, so it is hidden after all rows have been
                ' processed.
                worksheet.Cells.HideColumn(0)
            End If
        Next

        ' The index is zero-based, so the workbook opens on its second sheet.
        questionaire.Worksheets.ActiveSheetIndex = 1

        'Save it
        savedir = ASPEN_Util.GenerateSaveDirStandAlone(customer, projectname)

        ' A separator is added only when the directory does not already end with one.
        savedir = savedir & IIf(Microsoft.VisualBasic.Right(savedir, 1) = "\", "", "\") & "RDS_Questionnaire"
        If Not Directory.Exists(savedir) Then
            Directory.CreateDirectory(savedir)
        End If
        savefilename = customer & "_" & projectname & "_Questionnaire.xls"


        ' If the file exists, Yes overwrites it in place, while No offers a save dialog that
        ' starts with the same file name.
        If (File.Exists(savedir & "\" & savefilename)) Then
            If (MsgBox("This folder already contains a file named " & savefilename & "." & vbCrLf & _
                  "Would you like to replace the existing file", MsgBoxStyle.YesNo, "Confirm file replace") = MsgBoxResult.Yes) Then
                Try
                    questionaire.Save(savedir & "\" & savefilename)
                    System.Diagnostics.Process.Start("explorer.exe", savedir)

                Catch ex As Exception
                    ' Any exception from saving or opening Explorer shows this message.
                    MsgBox("Another instance of Excel is open with the same filename. Close it and try again")
                End Try

            Else
                Dim Savedlg As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()

                Savedlg.FileName = savefilename
                Savedlg.Filter = "Excel Workbook (*.xls)|*.xls"
                If Savedlg.ShowDialog = DialogResult.OK Then
                    Try

                        questionaire.Save(Savedlg.FileName)
                        System.Diagnostics.Process.Start("explorer.exe", Savedlg.FileName.Substring(0, Savedlg.FileName.LastIndexOf("\")))
                    Catch ex As IOException
                        MsgBox("Another instance of Excel is open with the same filename. Close it and try again")

                    End Try
                    savedir = Savedlg.FileName.Substring(0, Savedlg.FileName.LastIndexOf("\"))
                End If
                Savedlg.Dispose()
            End If

        Else

            ' When no file of that name exists, the workbook is saved without a prompt, and any
            ' error reaches the caller.
            questionaire.Save(savedir & "\" & savefilename)
            System.Diagnostics.Process.Start("explorer.exe", savedir)
        End If


    End Sub



End Module
