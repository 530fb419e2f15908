Imports SysLib.SDSReports
Imports System.Windows.Forms
Imports SDSLibrary
Imports SDS_Globals
Imports DBHelper_Namespace


''' <summary>
''' Runs a background loop that, at an interval set in minutes, compares the project's saved file
''' with the live FilerDataSet and, when they differ, writes a copy of the live data to a
''' RecentSaveFiles folder. AutoSave must be called first. It stores the project and its dataset in
''' fields that the thread, the comparison and SaveFile all read, and then starts the thread. The
''' thread works out the save path again on every pass, so a change of customer or project name
''' takes effect on the next pass. CloseAutoSave aborts the thread.
''' </summary>
Public Class AutoSaveProject
    ''' <summary>
    ''' Background thread started by AutoSave and aborted by CloseAutoSave.
    ''' </summary>
    Private thread As Threading.Thread
    Private SaveFileName As String
    ''' <summary>
    ''' Live dataset stored by AutoSave, and before each comparison a copy of it taken on the UI
    ''' thread; CheckIsProjectUpdated compares against it and SaveFile writes it.
    ''' </summary>
    Private filerDS As FilerDataSet
    Dim myproject As SDSProject
    ''' <summary>
    ''' The thread that calls AutoSave, the UI thread that edits the dataset.
    ''' </summary>
    Private uiContext As Threading.SynchronizationContext

    Sub AutoSave(ByVal sdsProject As SDSProject)
        filerDS = sdsProject.FilerDS
        myproject = sdsProject
        uiContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        thread = New Threading.Thread(AddressOf AutoSaveThread)
        thread.Start()
    End Sub
    Private Sub AutoSaveThread()
        ' The first pass skips the save, so the first comparison happens only after one full
        ' interval.
        Dim RunImmediate As Boolean = True
        ' The loop has no exit of its own; it ends only when the thread is aborted.
        While (1)
            If Not myproject Is Nothing Then
                SaveFileName = ASPEN_Util.GenerateSaveFilePath(ASPEN_Settings("OutputPath"), myproject.CustomerName, myproject.ProjectName, "")
                If Not RunImmediate Then
                    ' The dataset is not safe to read while the UI thread edits it, so the
                    ' comparison and the write read a copy taken there between edits.
                    uiContext.Send(Sub(state) filerDS = myproject.FilerDS.Copy(), Nothing)
                    If isProjectUpdated(SaveFileName) Then
                        Save_ASPEN_File(SaveFileName)
                    End If
                End If
                RunImmediate = False
            End If
            Dim i As Integer
            ' The setting is in minutes: a value of 5 sleeps 5 * 60 * 1000 = 300000 ms.
            i = Convert.ToInt32(ASPEN_Settings("OptionAutoSaveProjectIntervals"))
            Threading.Thread.Sleep(i * 60 * 1000)
        End While
    End Sub

    ''' <summary>
    ''' Returns True when no file exists at the path; otherwise it loads that file into a fresh
    ''' dataset and leaves the decision to CheckIsProjectUpdated.
    ''' </summary>
    Private Function isProjectUpdated(ByVal filename As String)
        Dim result As Boolean = False
        If System.IO.File.Exists(filename) Then
            Dim tempFilerDS As New FilerDataSet()
            ' Constraints are off so that a saved file whose rows break keys or relations still
            ' loads for the comparison.
            tempFilerDS.EnforceConstraints = False
            tempFilerDS.ReadXml(ASPEN_Util.FixFileName(filename))
            tempFilerDS.AcceptChanges()
            result = CheckIsProjectUpdated(tempFilerDS)
            tempFilerDS = Nothing
        Else
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Writes only when the project file already exists at the path, so a project never saved there
    ''' gets no autosave even though isProjectUpdated reports it as changed. The copy goes to
    ''' RecentSaveFiles, not to filename itself.
    ''' </summary>
    Private Sub Save_ASPEN_File(filename As String)
        CheckPath(ASPEN_Util.FixFileName(filename))
        If IO.File.Exists(ASPEN_Util.FixFileName(filename)) Then
            SaveFile(filename, ASPEN_Settings("OutputPath"), myproject.CustomerName, myproject.ProjectName)
        End If
    End Sub
    ''' <summary>
    ''' Writes the live dataset as XML into the RecentSaveFiles subfolder of the project save
    ''' directory, creating the folder first; the name comes from GenerateSaveFileName with the
    ''' AutoGenerate tag. Any write error is caught and discarded.
    ''' </summary>
    Public Sub SaveFile(ByVal OriginalFile As String, ByVal Basedir As String, ByVal Company As String, ByVal Project As String)

        'now save a special copy to our safe folder...

        Dim ProjectSaveDir As String = ASPEN_Util.GenerateSaveDir(Basedir, Company, Project)
        Dim ProjectSaveFolder As String = ProjectSaveDir & "\RecentSaveFiles"

        Dim dt As DateTime
        dt = DateTime.Now()

        Dim FileName As String = ASPEN_Util.GenerateSaveFileName(Basedir, Company, Project, "AutoGenerate")
        Dim FileName2 As String = ProjectSaveFolder & "\" & FileName

        If System.IO.Directory.Exists(ASPEN_Util.FixFileName(ProjectSaveFolder)) = False Then System.IO.Directory.CreateDirectory(ASPEN_Util.FixFileName(ProjectSaveFolder))

        Try
            filerDS.WriteXml(ASPEN_Util.FixFileName(FileName2))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates only the directory part of filename when it is missing; the file itself is not
    ''' created.
    ''' </summary>
    Private Sub CheckPath(filename As String)
        If filename IsNot Nothing Then
            Dim dirname As String = System.IO.Path.GetDirectoryName(ASPEN_Util.FixFileName(filename))
            Dim fname As String = System.IO.Path.GetFileName(ASPEN_Util.FixFileName(filename))
            If System.IO.Directory.Exists(dirname) = False Then System.IO.Directory.CreateDirectory(dirname)
        Else
            MsgBox("Filename does not defined for this project")
        End If

    End Sub
    ''' <summary>
    ''' Aborting stops the loop wherever it is, including mid-sleep; if AutoSave never ran, thread
    ''' is Nothing and the resulting error is caught.
    ''' </summary>
    Public Sub CloseAutoSave()
        Try
            thread.Abort()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns True at the first difference between the saved dataset FilerDS2 and the copy of the
    ''' live dataset in filerDS: first any table whose row counts differ, then any row whose key
    ''' match has a column with a different text value. Tables are looked up in the copy by name,
    ''' and a saved row with no key match counts as a difference.
    ''' </summary>
    Private Function CheckIsProjectUpdated(ByVal FilerDS2 As System.Data.DataSet) As Boolean
        For Each tbl As System.Data.DataTable In FilerDS2.Tables()
            Dim tblname As String = tbl.TableName
            Dim ProjectState, TestState As Integer
            ProjectState = tbl.Rows.Count
            TestState = filerDS.Tables.Item(tblname).Rows.Count
            If ProjectState <> TestState Then
                Return True
            End If
            Dim Keys() As System.Data.DataColumn = tbl.PrimaryKey

            'Check Row by Row
            For Each tr As System.Data.DataRow In tbl.Rows
                'build a string for the primary key lookup
                Dim keystring As String = ""
                ' Builds a Select filter from the key columns. For example, keys ID (Int32) = 5
                ' and Name (String) = a'b give "ID = 5 AND Name = 'a''b'"; doubling the quote
                ' keeps the value one literal.
                For i As Integer = 0 To Keys.Length - 1
                    If Keys(i).DataType.Name = "Int32" Then
                        keystring = keystring & Keys(i).ColumnName & " = " & tr.Item(Keys(i).ColumnName).ToString
                    ElseIf Keys(i).DataType.Name = "String" Then
                        keystring = keystring & Keys(i).ColumnName & " = '" & tr.Item(Keys(i).ColumnName).ToString.Replace("'", "''") & "'"
                    ElseIf Keys(i).DataType.Name = "Char" Then
                        keystring = keystring & Keys(i).ColumnName & " = '" & tr.Item(Keys(i).ColumnName).ToString.Replace("'", "''") & "'"
                    End If
                    If i <> Keys.Length - 1 Then
                        keystring = keystring & " AND "
                    End If
                Next
                'End Building The Primary Key String
                Dim tbl2row() As DataRow
                ' Only the first matching live row is compared.
                tbl2row = filerDS.Tables.Item(tblname).Select(keystring)
                If tbl2row.Length > 0 Then
                    'Only Check The Row if a corresponding Primary Key is actualy in the database
                    'Search For Pks
                    'Now Check The Rest Of The Fields
                    For Each tcol As System.Data.DataColumn In tbl.Columns
                        'Check Each Value After Comparision
                        If tr.Item(tcol.ColumnName).ToString <> tbl2row(0).Item(tcol.ColumnName).ToString Then
                            Return True
                        End If

                    Next
                Else
                    Return True
                End If

            Next


        Next
        Return False
    End Function
End Class
