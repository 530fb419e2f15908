Imports System.Threading
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms
Imports com.galdalor.pelnevan.synergy.common
''' <summary>
''' Copies the zipped backup portfolio file over the main portfolio file, either on a timed
''' background thread or when a caller invokes the copy directly.
''' </summary>
Public Class AutoSaveBackupFile

    Private thread As Thread
    Private backupTimeInterval As Integer
    ''' <summary>
    ''' Serializes copies on this instance, so a timer copy and a direct call never read the
    ''' backup and write the portfolio file at the same time.
    ''' </summary>
    Private locker As New Object

    Public Sub StartAutoSave(ByVal timeInterval As Integer)
        backupTimeInterval = timeInterval
        thread = New Thread(AddressOf AutoSaveThread)

        thread.Start()
    End Sub

    Private Sub AutoSaveThread()
        While True
            ' The interval is in minutes: 5 gives 5 * 60 * 1000 = 300000 ms. Values above
            ' 35791 overflow Integer arithmetic and raise OverflowException on this thread.
            Thread.Sleep(backupTimeInterval * 60 * 1000)
            ' Passes False, so the timed copy never creates the portfolio file's parent
            ' directory.
            copyBackUpFileContentsToMyPortfolio(False)
        End While
    End Sub

    Public Sub copyBackUpFileContentsToMyPortfolio(ByVal createNew As Boolean)
        Dim backupFilePath As String
        Dim myPortfolioFilePath As String
        Dim mpDoc As XmlDocument = Nothing

        myPortfolioFilePath = CType(SynergySettings.Instance.getValue("MyPortfolio", "MyPortfolioDefault", Nothing), String)
        backupFilePath = CType(SynergySettings.Instance.getValue("MyPortfolio", "MyPortfolioBackupFile", Nothing), String)
        ' With no backup path setting, nothing is copied.
        If backupFilePath IsNot Nothing Then
            SyncLock locker
                Try
                    If Not File.Exists(backupFilePath) Then
                        ' An empty file is created and closed at once, so a missing backup
                        ' still gives Load_Zipped_XML a file to open.
                        File.Create(backupFilePath).Dispose()
                    End If
                    mpDoc = modXmlUtil.Load_Zipped_XML(backupFilePath)
                    If (createNew And Not File.Exists(myPortfolioFilePath)) Then
                        ' Keeps everything up to and including the last backslash:
                        ' "C:\data\mp.xml" gives "C:\data\". With no backslash, the index is
                        ' -1 + 1 = 0, which gives an empty string, and CreateDirectory then
                        ' throws into the Catch below.
                        Dim parentDir As String = myPortfolioFilePath.Substring(0, myPortfolioFilePath.LastIndexOf("\") + 1)
                        If Not Directory.Exists(parentDir) Then
                            Directory.CreateDirectory(parentDir)
                        End If
                    End If
                    modXmlUtil.Save_Zipped_XML(myPortfolioFilePath, mpDoc.InnerXml)
                Catch ex As Exception
                    ' Every failure, including a missing portfolio path, ends here silently
                    ' and no copy is made.
                    mpDoc = Nothing
                End Try
            End SyncLock
        End If
    End Sub


    Public Sub CloseAutoSave()
        Try
            ' Interrupts the sleep with a ThreadAbortException. If StartAutoSave was never
            ' called, the field is Nothing and the resulting exception is swallowed.
            thread.Abort()
        Catch ex As Exception
        End Try
    End Sub
End Class
