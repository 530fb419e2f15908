Imports CalreRix
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Aspose.Cells

Public Module ReadQuestionaire
    ''' <summary>
    ''' Maps a module name to a dictionary keyed by string, whose values are lists of strings sorted
    ''' by a Long key; it is replaced with an empty dictionary at every import.
    ''' </summary>
    Public rangedict As Dictionary(Of String, Dictionary(Of String, SortedList(Of Long, String)))

    Friend Sub loadquestionaire(ByVal project As SDSProject)
        Dim fds = project.FilerDS
        Dim RDSkeys As New Dictionary(Of String, String)
        Dim RDStag As New List(Of String)
        Dim openfile As OpenFileDialog
        Dim questionaire As Aspose.Cells.Workbook = New Aspose.Cells.Workbook
        Dim namedranges() As Aspose.Cells.Range

        Dim savedir As String = ASPEN_Util.GenerateSaveDirStandAlone(project.CustomerName, project.ProjectName)

        ' This is the same folder generation saves into, and it is used only as the dialog's
        ' starting folder when it exists.
        savedir = savedir & IIf(Microsoft.VisualBasic.Right(savedir, 1) = "\", "", "\") & "RDS_Questionnaire"

        openfile = New OpenFileDialog
        If IO.Directory.Exists(savedir) Then
            openfile.InitialDirectory = savedir
        End If
        openfile.Filter = "Excel Workbook (*.xls)|*.xls"
        openfile.Title = "Import Completed RDS Questionnaire"
        openfile.Multiselect = False
        Dim result As DialogResult = openfile.ShowDialog

        If result <> DialogResult.OK Then
            openfile.Dispose()
            Exit Sub
        End If
        ' Any failure to open the file is reported, and the import stops before the dataset is
        ' touched.
        Try
            questionaire.Open(openfile.FileName)
        Catch e As Exception
            MsgBox("Can't open questionaire: " & openfile.FileName & vbLf & e.Message)
            Exit Sub
        Finally
            openfile.Dispose()
        End Try


        ' Earlier results are cleared only after the file opens and the user agrees; No keeps them
        ' and adds nothing.
        If fds.RDS_Questionaire.Rows.Count > 0 Then

            Dim rtn As DialogResult = CType(MsgBox("Do you want to discard the previously imported results?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                   "Overwrite previous results?"), DialogResult)
            If rtn = DialogResult.No Then
                Exit Sub
            Else
                fds.RDS_Questionaire.Clear()
            End If
        End If
        namedranges = questionaire.Worksheets.GetNamedRanges()
        rangedict = New Dictionary(Of String, Dictionary(Of String, SortedList(Of Long, String)))
        For Each namedrange In namedranges
            Dim rangename As String = namedrange.Name
            ' Only named ranges whose names start with an underscore are imported; all others are
            ' ignored.
            If (Not rangename.StartsWith("_")) Then
                Continue For
            End If
            RDStag.Add(rangename)
            Dim rangevalue As String = Nothing

            ' A single-cell range becomes one dataset row, with the range name as Tag and the
            ' cell's value as Value.
            If (namedrange.RowCount = 1 AndAlso namedrange.ColumnCount = 1) Then
                rangevalue = namedrange(0, 0).Value
                RDSkeys.Add(rangename, rangevalue)
                Dim row As FilerDataSet.RDS_QuestionaireRow = fds.RDS_Questionaire.NewRDS_QuestionaireRow()
                row.Tag = rangename
                row.Value = rangevalue
                fds.RDS_Questionaire.AddRDS_QuestionaireRow(row)
            Else
                ' A name such as "_SAN_R1" splits into "", "SAN" and "R1", so temp(1) is the
                ' module and temp(2) the rule id; a name with only one underscore gets an empty
                ' rule id.
                Dim temp() As String = rangename.Split("_")
                Dim modulename As String = temp(1)
                Dim ruleid As String = If(temp.Length > 2, temp(2), "")
                Dim range As Range = questionaire.Worksheets.GetRangeByName(rangename)
                If rangedict.ContainsKey(modulename) Then
                Else

                End If
                For i As Long = 0 To range.RowCount - 1

                Next
            End If
        Next

        For Each item In RDStag

        Next

        For Each item In RDSkeys
        Next
        ' This message is shown once every named range has been processed.
        MsgBox("Completed import of RDS+ Questionnaire", MsgBoxStyle.Information, "Completed Import")

    End Sub
End Module
