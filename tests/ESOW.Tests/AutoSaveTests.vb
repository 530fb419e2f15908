Imports GaldaLor.eSOW
Imports Xunit

''' <summary>
''' Job 5: autosave writes the project to its temp folder every 10 seconds once something is typed,
''' and the next start offers to recover what a crash left there.
''' </summary>
Public Class AutoSaveTests

    <Fact>
    Public Sub AutoSavedProjectIsOfferedForRecoveryAtTheNextStart()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Dim strTemp As String = Manager.ProjectManager.Temp_Folder_Path
                 For Each strOld As String In Directory.GetFiles(strTemp)
                     File.Delete(strOld)
                 Next
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Recovered project"
                 Invoke(frm, "MainForm_KeyPress", frm, New KeyPressEventArgs("d"c))
                 Dim waited As Stopwatch = Stopwatch.StartNew()
                 While Directory.GetFiles(strTemp).Length = 0 AndAlso waited.ElapsedMilliseconds < 25000
                     Application.DoEvents()
                     Threading.Thread.Sleep(100)
                 End While
                 Dim strFile As String = Directory.GetFiles(strTemp).Single()
                 Assert.InRange(waited.ElapsedMilliseconds, 8000, 25000)
                 Assert.DoesNotContain("Recovered project", File.ReadAllText(strFile))
                 Assert.Contains("Recovered project", Library.EncryptDecrypt.DecryptFile(strFile))
                 ' The program ends without closing its window (a crash): its autosave stays behind.
                 Dim saved As Byte() = File.ReadAllBytes(strFile)
                 Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.No)
                 frm.Close()
                 File.WriteAllBytes(strFile, saved)
                 ' A new start (the plug-in's instance count as a new process has it) asks, and recovers the project.
                 MainForm.counterOfInstance = -1
                 Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.Yes)
                 Dim seen As Integer = Dialogs.Seen.Count
                 frm = OpenEsow()
                 Assert.Contains(Library.Common.ProjectNameWithoutVersion, Dialogs.Seen.Skip(seen))
                 Assert.Equal("Recovered project", Find(Of TextBox)(frm, "txtProjectName").Text)
                 frm.Close()
             End Sub)
    End Sub

End Class
