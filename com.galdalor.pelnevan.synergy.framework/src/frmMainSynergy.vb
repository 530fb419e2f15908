Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports WeifenLuo.WinFormsUI.Docking
Imports System.ComponentModel
Imports System.IO
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.bootstrap
Imports ICreate.Controls.Bars


''' <summary>
''' Main form of the application. A single shared instance hosts the plugin windows in a DockPanel.
''' Startup runs in two stages: Load starts the plugins and builds the menus and command bar. Shown,
''' which runs once, restores the layout, checks licensing and file associations, opens news, tips
''' and auto-started plugins, and drains the import queue. FormClosing writes the layout and a
''' clean-shutdown marker, and the next Load reads them back.
''' </summary>
Public Class frmMainSynergy


#Region " Singleton "

    ''' <summary>
    ''' Lock object guarding creation of the single instance, so threads that read Instance at the
    ''' same moment cannot each build a form.
    ''' </summary>
    Private Shared objLockInstance As New Object
    Private Shared frmInstance As frmMainSynergy = Nothing

    ''' <summary>
    ''' Creates the form lazily on first access and returns the same object afterwards. The
    ''' constructor is private, so this property is the only way to get the form.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As frmMainSynergy
        Get
            SyncLock (objLockInstance)
                If (frmInstance Is Nothing) Then
                    ' Construction runs InitializeComponent and the image setup under the lock, so
                    ' they complete exactly once.
                    frmInstance = New frmMainSynergy
                End If
            End SyncLock
            Return frmInstance
        End Get
    End Property

    Private Sub New()
        InitializeComponent()
        ' Image initialisation happens after the designer controls exist and before any Load or
        ' Shown code can ask for images.
        SynergyImages.init()
    End Sub

#End Region

#Region " Constants "
#End Region

#Region " Member Variables "
    ''' <summary>
    ''' One-shot flag for the startup News window. Shown clears it after opening News once, so a
    ''' second Shown cannot open it again.
    ''' </summary>
    Dim bNewsOnce As Boolean = True
    ''' <summary>
    ''' One-shot flag for the startup Tips window. Opening Tips from the Help menu also clears it,
    ''' so Shown will not open a second Tips window after that.
    ''' </summary>
    Dim bTipsOnce As Boolean = True
    ''' <summary>
    ''' Set on the first Shown. It keeps Shown from running twice, and it keeps FormClosing from
    ''' saving a layout when the form closed before it was ever displayed, such as on a failed
    ''' activation.
    ''' </summary>
    Dim bShown As Boolean = False
    ''' <summary>
    ''' The command bar pane is built with the form. Load docks it, restoreWindowPosition applies
    ''' its saved state, and FormClosing saves its visibility, dock state and group panel states.
    ''' </summary>
    Dim frmCommandBarPane As New frmCommandBar
    ''' <summary>
    ''' Raw message-of-the-day XML. The form passes it unchanged to frmMessageOfTheDay at startup
    ''' and from the Help menu.
    ''' </summary>
    Public motdXml As String = Nothing
    Dim settings As SynergySettings = SynergySettings.Instance
    ''' <summary>
    ''' Checked first thing in Load. When False, the form closes before any plugin or setting is
    ''' touched.
    ''' </summary>
    Friend bValidActivation As Boolean = True
    Private bStartupActivatedComplete As Object = False
    ''' <summary>
    ''' File names waiting to be imported into My Portfolio. It is filled by
    ''' addFilenameToImportQueue and emptied by processImportQueueFiles, always under
    ''' objLockProcessFiles.
    ''' </summary>
    Private arrImportQueueFiles As New ArrayList()
    Private objLockProcessFiles As New Object()
    ''' <summary>
    ''' Plugin forms currently shown as docked tabs. ShowForm adds them, pluginFormClosed removes
    ''' them, and handleIdleChanged uses the list to notify each form of idle changes.
    ''' </summary>
    Private lstOpenPluginForms As New List(Of SynergyForm)
    Private autoSaveBackupFile As New AutoSaveBackupFile
    ''' <summary>
    ''' False only when the previous run did not write the Shutdown marker. ShowMyPortfolio then
    ''' offers a one-time recovery from the backup file and resets this flag.
    ''' </summary>
    Private bLastShutdownSuccess As Boolean = True
    ''' <summary>
    ''' Set True by GenerateNewPortfolio and SaveAsPortfolio when the chosen file sits in the backup
    ''' file's directory. The menu handlers loop on it to reopen the save dialog. A successful
    ''' choice or a cancel resets it.
    ''' </summary>
    Private bDirValidation As Boolean = False
#End Region

#Region " Properties "

    ''' <summary>
    ''' Folder under the user's Documents folder (SpecialFolder.Personal) where the save and open
    ''' dialogs start and where the default portfolio lives when no default is configured.
    ''' </summary>
    Public Shared ReadOnly Property DefaultMyPortfolioFolder() As String
        Get
            ' Personal resolves per user, so each Windows account gets its own portfolio folder.
            Dim strMyDocumentsDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Return Path.Combine(strMyDocumentsDir, "GaldaLor Synergy")
        End Get
    End Property

    ''' <summary>
    ''' Full path of the fallback default portfolio. Load stores it as MyPortfolioDefault when that
    ''' setting is empty or blank.
    ''' </summary>
    Public Shared ReadOnly Property DefaultMyPortfolioPathName() As String
        Get
            Return Path.Combine(DefaultMyPortfolioFolder, DefaultMyPortfolioFileName)
        End Get
    End Property

    Public Const DefaultMyPortfolioFileName As String = "MyPortfolio.clv"

#End Region

#Region " Public Methods and Event Handlers "
    ''' <summary>
    ''' Opens the My Portfolio window. The file path is applied only on the first call after Load,
    ''' while CounterProject is below 1. Later calls just bring the existing window forward, and any
    ''' file name passed to them is ignored.
    ''' </summary>
    Friend Sub ShowMyPortfolio(Optional ByVal strFilename As String = Nothing)
        setStatusMessage("Loading 'My Portfolio'...")
        Dim frm As frmProjects = frmProjects.Instance
        ' CounterProject is reset to 0 in Load and incremented below, so this block acts as a
        ' load-once guard for the session.
        If modCommon.CounterProject < 1 Then
            If strFilename IsNot Nothing Then
                ' The frmProjects Tag holds the portfolio's file path. Save reads it back as the
                ' target file, and it appears in the window title.
                frm.Tag = strFilename
            Else
                ' With no explicit file, the configured default portfolio is used. Load makes sure
                ' this setting is populated.
                frm.Tag = settings.getValue("MyPortfolio", "MyPortfolioDefault", Nothing)
            End If
            frm.checkMyPortfolioExists()
            Dim strBackupFile As String = settings.getValue("MyPortfolio", "MyPortfolioBackupFile", Nothing)

            ' The recovery question is asked at most once per session, because the flag is set
            ' back to True right after, whatever the user answers.
            If bLastShutdownSuccess = False Then
                Dim strMessage, strTitle As String
                strMessage = "Synergy shut down unexpectedly last time." & vbCrLf & " Would you like to recover the default Synergy My Portfolio " & vbCrLf & "'" & frm.Tag & "'" & " from its backup file ?"
                strTitle = "Recover Default Synergy 'My Portfolio'?"
                Dim msgBoxResult As MsgBoxResult
                msgBoxResult = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, strTitle)
                If msgBoxResult = MsgBoxResult.Yes Then
                    ' A Yes answer copies the backup contents over the portfolio before the window
                    ' title is set and the form is shown.
                    autoSaveBackupFile.copyBackUpFileContentsToMyPortfolio(False)
                End If
                bLastShutdownSuccess = True
            End If
            frm.Text = "My Portfolio -- " & frm.Tag
            frm.Refresh()
            ' Bumping the counter makes any later call skip the loading block above.
            modCommon.CounterProject = modCommon.CounterProject + 1
        End If

        ' ShowForm runs on every call, so a portfolio that is already loaded is simply re-shown
        ' and activated.
        ShowForm(frm)
        frm.Activate()
        ' Resets the status bar to "Ready" once loading is done.
        clearStatusMessage()
    End Sub

    ''' <summary>
    ''' Asks for a new .clv file, writes an empty portfolio to it, optionally makes it the default,
    ''' and shows it. On a same-directory clash it sets bDirValidation and returns, so
    ''' NewPortfolioToolStripMenuItem_Click shows the dialog again.
    ''' </summary>
    Public Sub GenerateNewPortfolio()

        SaveFileDialog1.Title = "Create New Synergy 'My Portfolio' As"
        SaveFileDialog1.Filter = "CLV files (*.clv)|*.clv"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.FileName = ""

        ' Every new file starts in the default portfolio folder, whatever folder the user used
        ' last time.
        SaveFileDialog1.InitialDirectory = DefaultMyPortfolioFolder

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim myPortfolioProject As frmProjects = frmProjects.Instance
            Dim strPathName As String = SaveFileDialog1.FileName
            ' The default and backup files must be in different folders. The check compares the
            ' chosen file's folder with the folder of the currently configured backup file.
            If isDefaultAndBackupDirSame(strPathName.Trim) Then
                MsgBox("Directory Location for Default and Backup file can not be same", MsgBoxStyle.Exclamation)
                bDirValidation = True
                Return
            End If
            bDirValidation = False
            ' An open portfolio is closed first, as Close does (its unsaved changes are offered for
            ' saving), so ShowMyPortfolio below loads the new file instead of keeping the old tree.
            ' Cancelling that question cancels New; otherwise the lines below act on the new window.
            If modCommon.CounterProject > 0 Then
                myPortfolioProject.Close()
                If Not myPortfolioProject.IsDisposed Then Return
                myPortfolioProject = frmProjects.Instance
            End If
            ' Tag and title are updated before the file is written; ShowMyPortfolio sets them
            ' again when it loads the file.
            myPortfolioProject.Tag = strPathName
            myPortfolioProject.Text = "My Portfolio -- " & myPortfolioProject.Tag
            Dim myPortfolioRoot As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioRoot = com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioNodeFactory.Instance.createNewPortfolio()

            ' An empty portfolio tree is serialised and saved as zipped XML, so the file exists on
            ' disk before ShowMyPortfolio tries to load it.
            modXmlUtil.Save_Zipped_XML(strPathName, myPortfolioRoot.toXML(""))
            ' The new file already matches the in-memory content, so Save starts disabled.
            myPortfolioProject.btnSave.Enabled = False
            Dim strMessage, strTitle As String
            strMessage = "Would you like to set '" + strPathName + "'" + vbCrLf + "as the default Synergy 'My Portfolio'?"
            strTitle = "Set Default Synergy 'My Portfolio'?"

            Dim msgBoxResult As MsgBoxResult = MsgBoxResult.No

            msgBoxResult = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, strTitle)
            If msgBoxResult = MsgBoxResult.Yes Then
                Call settings.setValue("MyPortfolio", "MyPortfolioDefault", strPathName)
                ' The backup file name is derived from the chosen path and stored together with
                ' the new default, so the two settings always change as a pair.
                Dim strBackupFile As String = frmProjects.Instance.getBackupFileName(strPathName)
                Call settings.setValue("MyPortfolio", "MyPortfolioBackupFile", strBackupFile)
                ' Settings are saved right away, so the new default survives an unexpected
                ' shutdown.
                Call settings.save()
            End If

            ' No portfolio is loaded any more, so the path is applied and the new file loaded.
            ShowMyPortfolio(strPathName)
            Me.Refresh()

        Else
            bDirValidation = False

        End If
    End Sub

    ''' <summary>
    ''' Save As flow. It validates the target folder against the backup folder, shows the portfolio,
    ''' writes the current tree to the new path, and then offers to make that path the default.
    ''' Retrying on a folder clash works through bDirValidation, as in GenerateNewPortfolio.
    ''' </summary>
    Private Sub SaveAsPortfolio()
        SaveFileDialog1.Title = "Save Synergy 'My Portfolio' As"
        SaveFileDialog1.Filter = "CLV files (*.clv)|*.clv"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.InitialDirectory = DefaultMyPortfolioFolder

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim strPathName As String = SaveFileDialog1.FileName
            If isDefaultAndBackupDirSame(strPathName.Trim) Then
                MsgBox("Directory Location for Default and Backup file can not be same", MsgBoxStyle.Exclamation)
                bDirValidation = True
                Return
            End If
            bDirValidation = False
            ' The portfolio window is shown before saving, so its tree control exists and holds
            ' the content that saveMyPortfolio writes below.
            ShowMyPortfolio(strPathName)
            Me.Refresh()

            Dim myPortfolioProject As frmProjects = frmProjects.Instance
            ' The path is trimmed, so a name with leading or trailing spaces is saved under the
            ' trimmed name.
            myPortfolioProject.saveMyPortfolio(myPortfolioProject.tvProjects, Trim(strPathName))

            Dim strMessage, strTitle As String
            strMessage = "Would you like to set '" + strPathName + "'" + vbCrLf + "as the default Synergy 'My Portfolio'?"
            strTitle = "Set Default Synergy 'My Portfolio'?"

            Dim msgBoxResult As MsgBoxResult = MsgBoxResult.No

            msgBoxResult = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, strTitle)
            If msgBoxResult = MsgBoxResult.Yes Then
                Call settings.setValue("MyPortfolio", "MyPortfolioDefault", strPathName)
                Dim strBackupFile As String = frmProjects.Instance.getBackupFileName(strPathName)
                Call settings.setValue("MyPortfolio", "MyPortfolioBackupFile", strBackupFile)
                Call settings.save()
            End If
        Else
            bDirValidation = False
        End If
    End Sub

    ''' <summary>
    ''' Shows a form inside this window. In SystemMdi style it becomes an MDI child. Otherwise it
    ''' becomes a tab of the dock panel. Load sets DockingMdi, so the second branch applies from
    ''' then on unless the style is changed again.
    ''' </summary>
    Public Sub ShowForm(ByVal theForm As Form)
        If pnlMainWnd.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.SystemMdi Then
            theForm.MdiParent = Me
            theForm.Show()
        Else
            ' IsSubclassOf is false for the exact type, so only classes derived from SynergyForm
            ' get the tab menu handlers and idle tracking. A form whose type is exactly
            ' SynergyForm falls through to the DockContent branch.
            If theForm.GetType.IsSubclassOf(GetType(SynergyForm)) Then
                Dim ipcForm As SynergyForm = theForm
                ' The close-others and close-all items on each plugin tab are wired to this form's
                ' handlers, since closing tabs is done through the dock panel that this form owns.
                AddHandler ipcForm.mnuCloseAllButThis.Click, AddressOf mnuCloseAllButThis_Click
                AddHandler ipcForm.mnuCloseAllTabs.Click, AddressOf mnuCloseAllTabs_Click
                ' The FormClosed handler removes the form from lstOpenPluginForms, so idle
                ' notifications never reach a closed form.
                AddHandler ipcForm.FormClosed, AddressOf pluginFormClosed
                lstOpenPluginForms.Add(ipcForm)
                ipcForm.Show(pnlMainWnd)
            ElseIf theForm.GetType.IsSubclassOf(GetType(DockContent)) Then
                Dim dckForm As DockContent = theForm
                dckForm.Show(pnlMainWnd)
            Else
                theForm.Show(pnlMainWnd)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes every document, or every document except frmExceptThis. In MDI style it walks
    ''' MdiChildren. In docking style it walks only the documents in the currently active document
    ''' pane.
    ''' </summary>
    Private Sub closeTabs(Optional ByVal frmExceptThis As Form = Nothing)
        If pnlMainWnd.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.SystemMdi Then
            Dim frm As Form
            For Each frm In MdiChildren
                ' Or does not short-circuit here, but both sides are plain reference tests, so
                ' evaluating both causes no harm.
                If frmExceptThis Is Nothing Or frm IsNot frmExceptThis Then
                    frm.Close()
                End If
            Next
        Else
            Dim frmException As DockContent = Nothing
            If frmExceptThis IsNot Nothing AndAlso frmExceptThis.GetType.IsSubclassOf(GetType(DockContent)) Then
                frmException = frmExceptThis
            End If
            ' The loop runs from the last index down, because closing a document removes it from
            ' Contents. Counting up would skip the item that moves into the slot just closed. For
            ' example, with three tabs, closing index 0 moves the old index 1 down to 0.
            For i As Integer = pnlMainWnd.ActiveDocumentPane.Contents.Count - 1 To 0 Step -1
                Dim frm As DockContent = pnlMainWnd.ActiveDocumentPane.Contents(i)
                ' A frmExceptThis that is not DockContent leaves frmException as Nothing. Every
                ' document then differs from it, so all of them close.
                If frmExceptThis Is Nothing Or frm IsNot frmException Then
                    frm.DockHandler.Close()
                End If
            Next
        End If
    End Sub

    Private Sub mnuCloseAllButThis_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The tab whose context menu was clicked is taken to be the active content of the active
        ' document pane.
        Dim frm As Object = pnlMainWnd.ActiveDocumentPane.ActiveContent
        If frm.GetType.IsSubclassOf(GetType(SynergyForm)) Then
            closeTabs(CType(frm, SynergyForm))
        End If
    End Sub

    Private Sub mnuCloseAllTabs_Click(ByVal sender As Object, ByVal e As EventArgs)
        closeTabs()
    End Sub

    Private Sub pluginFormClosed(ByVal sender As Object, ByVal e As EventArgs)
        ' Removal happens only if the form is still listed, so a duplicate FormClosed event leaves
        ' the list unchanged.
        If sender IsNot Nothing AndAlso sender.GetType.IsSubclassOf(GetType(SynergyForm)) AndAlso lstOpenPluginForms.Contains(sender) Then
            lstOpenPluginForms.Remove(sender)
        End If
    End Sub

    Public Sub EasterEggLockUpdated()
        ' Shows the Designers group on the command bar only while EasterEggUnlocked is True.
        frmCommandBarPane.cgpnlDesigners.Visible = EasterEggUnlocked
    End Sub

    ''' <summary>
    ''' Refreshes the status bar with the login context. The Environments Library is enabled in both
    ''' the File menu and the command bar only for the Internal context.
    ''' </summary>
    Private Sub UpdateUserContext()
        ToolStripStatusLabel1.Text = "Copyright © 2008-2010 GaldaLor Inc., All rights reserved.                    "
        ToolStripStatusLabel2.Text = "User Context Detected: " & LoginUtil.Instance.ContextString
        ' The form is repainted right away, so the new status text appears before any long startup
        ' work that follows.
        Me.Refresh()

        If LoginUtil.Instance.Context = LoginUtil.LoginContext.Internal Then
            EnvironmentsLibraryToolStripMenuItem.Enabled = True
            frmCommandBarPane.clEnvLibrary.Enabled = True
        Else
            EnvironmentsLibraryToolStripMenuItem.Enabled = False
            frmCommandBarPane.clEnvLibrary.Enabled = False
        End If
    End Sub

    Friend Sub clearStatusMessage()
        setStatusMessage(Nothing)
    End Sub

    ''' <summary>
    ''' Nothing or an empty string both show "Ready". Refreshing the strip makes the text visible at
    ''' once, even when the caller keeps the UI thread busy afterwards, as ShowMyPortfolio does
    ''' while loading.
    ''' </summary>
    Friend Sub setStatusMessage(ByVal strMessage As String)
        If strMessage Is Nothing Then
            strMessage = "Ready"
        ElseIf strMessage.Length <= 0 Then
            strMessage = "Ready"
        End If
        ToolStripStatusLabel3.Text = strMessage
        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Can be called at any time, including before the form is shown. Entries wait in the queue
    ''' until processImportQueueFiles runs. Nothing is skipped. Duplicate names are kept and
    ''' imported again.
    ''' </summary>
    Friend Sub addFilenameToImportQueue(ByVal strFilename As String)
        SyncLock (objLockProcessFiles)
            If strFilename IsNot Nothing Then
                arrImportQueueFiles.Add(strFilename)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Imports every queued file into My Portfolio in arrival order and then empties the queue. The
    ''' lock is held for the whole batch, so an add made during processing waits and lands in the
    ''' next batch. Shown calls this once after startup, and files queued later need another call.
    ''' </summary>
    Friend Sub processImportQueueFiles()
        SyncLock (objLockProcessFiles)
            If arrImportQueueFiles.Count > 0 Then
                Me.BringToFront()
                Activate()
                ' The portfolio must be open before any queued file can be handed to it.
                ShowMyPortfolio()
                For Each filename As String In arrImportQueueFiles
                    frmProjects.Instance.processCommandLineFile(filename)
                Next
                arrImportQueueFiles.Clear()
            End If
        End SyncLock
    End Sub
#End Region

#Region " Private Methods and Event Handlers "

    Private Sub AboutSynergyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutSynergyToolStripMenuItem.Click
        frmAbout.Instance.ShowDialog(Me)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim f As New frmOptions
        f.ShowDialog(Me)
    End Sub

    Private Sub TechnicalSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalSupportToolStripMenuItem.Click
        ShowForm(New frmTechnicalSupport)
    End Sub

    ''' <summary>
    ''' One handler serves both the Tools and the Help update items, and the command bar's update
    ''' link is attached to it in Load.
    ''' </summary>
    Private Sub CheckForUpdates2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdates2ToolStripMenuItem.Click, CheckForUpdatesToolStripMenuItem.Click
        Dim f As New frmCheckforUpdates(True, bDeveloperFlag)
        f.ShowDialog(Me)
    End Sub

    Private Sub NewsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewsToolStripMenuItem.Click
        ShowForm(New frmNews)
    End Sub

    ''' <summary>
    ''' Opens a portfolio file only when none has been loaded this session. Otherwise it just
    ''' re-shows the loaded one. A cancelled dialog leaves strFilename at the configured default, so
    ''' the default portfolio is opened.
    ''' </summary>
    Private Sub OpenPortfolioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenPortfolioToolStripMenuItem.Click
        Dim strFilename As String = settings.getValue("MyPortfolio", "MyPortfolioDefault", Nothing)
        If modCommon.CounterProject < 1 Then
            frmProjects.Instance.Text = "My Portfolio"
            OpenFileDialog1.Title = "Open Synergy 'My Portfolio'"
            OpenFileDialog1.Filter = "CLV files (*.clv)|*.clv|All Files (*.*)|*.*"
            ' The dialog pre-selects the current default file.
            OpenFileDialog1.FileName = strFilename
            OpenFileDialog1.Multiselect = False

            OpenFileDialog1.InitialDirectory = DefaultMyPortfolioFolder

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
                Dim strPathName As String = OpenFileDialog1.FileName
                Dim strMessage As String = "Would you like to set '" + strPathName + "'" + vbCrLf + "as the default Synergy 'My Portfolio'?"
                Dim msgBoxResult As MsgBoxResult
                Dim strTitle As String = "Set Default Synergy 'My Portfolio'?"
                msgBoxResult = MsgBox(strMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, strTitle)
                strFilename = strPathName
                If msgBoxResult = MsgBoxResult.Yes Then
                    ' The folder check runs only when the user agrees to make the file the
                    ' default. A clash cancels the whole open. Answering No opens the file without
                    ' changing the default or checking folders.
                    If isDefaultAndBackupDirSame(strFilename.Trim) Then
                        MsgBox("Directory Location for Default and Backup file can not be same")
                        Return
                    End If
                    Call settings.setValue("MyPortfolio", "MyPortfolioDefault", strFilename)
                    Dim strBackupFile As String = frmProjects.Instance.getBackupFileName(strFilename)
                    Call settings.setValue("MyPortfolio", "MyPortfolioBackupFile", strBackupFile)
                    Call settings.save()
                End If
            End If
        End If
        ShowMyPortfolio(strFilename)
    End Sub

    Private Sub SavePortfolioToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SavePortfolioToolStripMenuItem1.Click
        Dim myPortfolioProject As frmProjects = frmProjects.Instance
        ' Saves the tree to the path stored in the portfolio window's Tag, which ShowMyPortfolio
        ' or GenerateNewPortfolio set.
        myPortfolioProject.saveMyPortfolio(myPortfolioProject.tvProjects, Trim(myPortfolioProject.Tag))
    End Sub

    Private Sub SavePortfolioAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SavePortfolioAsToolStripMenuItem.Click
        SaveAsPortfolio()
        ' The Save As dialog keeps reopening for as long as the chosen folder matches the backup
        ' folder. Cancelling clears bDirValidation and ends the loop.
        While bDirValidation
            SaveAsPortfolio()
        End While
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileHorizontalyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalyToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub ClosePortfolioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClosePortfolioToolStripMenuItem.Click
        frmProjects.Instance.Close()
    End Sub

    Private Sub NewPortfolioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewPortfolioToolStripMenuItem.Click
        GenerateNewPortfolio()
        ' Same retry loop as Save As, driven by GenerateNewPortfolio setting or clearing
        ' bDirValidation.
        While bDirValidation
            GenerateNewPortfolio()
        End While
    End Sub

    Private Sub TipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipsToolStripMenuItem.Click
        ' Clearing the one-shot flag keeps Shown from opening a second Tips window.
        bTipsOnce = False
        ShowForm(New frmTips)
    End Sub

    Private Sub MyPortfolioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyPortfolioToolStripMenuItem.Click
        ShowMyPortfolio()
    End Sub

    Private Sub EnvironmentsLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnvironmentsLibraryToolStripMenuItem.Click
        frmProjects.Instance.BrowseEnviromentsLibraryURL()
    End Sub

    Private Sub mnuCommandBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCommandBar.Click
        ' CheckOnClick has already flipped the check mark, so Checked is the state the user just
        ' asked for.
        If mnuCommandBar.Checked Then
            ' When the pane has no usable dock state, it is placed on the left before showing, so
            ' it never appears undocked or at an undefined position.
            If frmCommandBarPane.DockState < 0 _
            Or frmCommandBarPane.DockState = DockState.Unknown Then
                frmCommandBarPane.DockState = DockState.DockLeft
            End If
            frmCommandBarPane.Show()
        Else
            frmCommandBarPane.Hide()
        End If
    End Sub

    Private Sub WindowToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles WindowToolStripMenuItem.DropDownOpening
        ' The check mark is synced to the pane's real visibility each time the menu opens,
        ' whatever hid or showed it.
        mnuCommandBar.Checked = frmCommandBarPane.Visible
    End Sub

    Private Sub FAQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQToolStripMenuItem.Click
        ShowForm(New frmFAQ)
    End Sub

    Private Sub frmMainSynergy_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' This stops the idle detector's DoWork loop within about one second.
        bCheckIdleTime = False
    End Sub

    Private Sub frmMainSynergy_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The layout is saved only if the window was actually shown. An early close therefore
        ' keeps the layout from the previous run.
        If bShown Then
            ' When the window is maximized or minimized, RestoreBounds gives the normal-state
            ' rectangle, so the next start restores a usable size.
            Dim rec As Drawing.Rectangle = IIf(Me.WindowState = FormWindowState.Normal, Me.Bounds, Me.RestoreBounds)
            Dim sRec() As Object = {rec.Left, rec.Top, rec.Width, rec.Height}
            ' The position is stored as "left,top,width,height", for example "100,50,1200,800".
            ' restoreWindowPosition splits this string and expects exactly four parts.
            settings.setValue("Startup", "Position", String.Format("{0},{1},{2},{3}", sRec))
            settings.setValue("CommandBar", "bShowCommandBar", frmCommandBarPane.Visible)
            settings.setValue("CommandBar", "nDockState", CInt(frmCommandBarPane.DockState))
            ' Clean-shutdown marker. The next Load reads and clears it, and if it is missing
            ' there, that run reports an unexpected shutdown.
            settings.setValue("MyPortfolio", "Shutdown", 1)

            For Each ctlControl As Control In frmCommandBarPane.pnlCommandBar.Controls
                If TypeOf ctlControl Is CollapsingGroupPanel Then
                    With DirectCast(ctlControl, CollapsingGroupPanel)
                        ' Each collapsing group is stored under its control name as "open" or
                        ' "closed". restoreWindowPosition reads these values back by name.
                        settings.setValue("CommandBar", ctlControl.Name, IIf(.Collapsed, "closed", "open"))
                    End With
                End If
            Next
            settings.save()
        End If
    End Sub

    Private Sub frmMainSynergy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not bValidActivation Then
            Close()
            Return
        End If

        ' The launch counter is read and incremented here. A value of 1 marks the first launch,
        ' which Load treats as a clean shutdown below.
        Dim nMetricLaunches As Integer = settings.getValue("Metrics", "nMetricCoreFrameworkTotalLaunches", 0) + 1
        Dim strDefaultMyPortfolio As String = settings.getValue("MyPortfolio", "MyPortfolioDefault", Nothing)
        Dim bDoActivation As Boolean = settings.getValue("Licensing", "bCheckForActivation", True)
        ' A missing Shutdown value converts to 0.
        Dim nShutdown As Integer = settings.getValue("MyPortfolio", "Shutdown", Nothing)
        settings.setValue("Metrics", "nMetricCoreFrameworkTotalLaunches", nMetricLaunches)

        MenuStrip1.MdiWindowListItem = WindowToolStripMenuItem
        modCommon.CounterProject = 0

        ' An empty or blank default is replaced by the Documents-based path, so later code always
        ' finds a MyPortfolioDefault value.
        If Len(Trim(strDefaultMyPortfolio)) < 1 Then
            strDefaultMyPortfolio = DefaultMyPortfolioPathName
            Call settings.setValue("MyPortfolio", "MyPortfolioDefault", strDefaultMyPortfolio)
            Call settings.save()
        End If

        ' Example: on the 5th launch, if the previous run never reached FormClosing with the form
        ' shown, Shutdown is 0 and recovery is offered. On the 1st launch there is nothing to
        ' recover, so success is assumed.
        If (nMetricLaunches = 1) Or (nShutdown = 1) Then
            bLastShutdownSuccess = True
            ' The marker is cleared at once, so a crash during this run shows up at the next
            ' start.
            settings.setValue("MyPortfolio", "Shutdown", Nothing)
            settings.save()
        Else
            bLastShutdownSuccess = False
        End If

        ' Force use of docking windows on new systems
        pnlMainWnd.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.DockingWindow
        pnlMainWnd.ShowDocumentIcon = True

        ' Plugins are started in one pass and added to the UI in a second pass, because adding one
        ' may depend on others being started. A failing plugin is reported and skipped without
        ' stopping the rest.
        Dim pluginMgr As SynergyPluginManager = SynergyPluginManager.getInstance()
        Dim pluginOwner As SynergyPluginOwner = SynergyPluginOwner.getInstance()
        Dim strError As String = ""

        ' first initialize all the plugins
        For Each plugin As SynergyPlugin In pluginMgr.getPlugins()
            Try
                plugin.startPlugin(pluginOwner)
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "Error starting plugin", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next

        ' Then add them to the form (they all need to be initialized first)
        For Each plugin As SynergyPlugin In pluginMgr.getPlugins()
            Try
                addPlugin(plugin)
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "Error starting plugin", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next

        ' Modeling sub-menus that received no plugin entries are hidden.
        If Me.CapacityModelingToolStripMenuItem.DropDownItems.Count <= 0 Then
            Me.CapacityModelingToolStripMenuItem.Visible = False
        End If
        If Me.PerformanceSizingToolStripMenuItem.DropDownItems.Count <= 0 Then
            Me.PerformanceSizingToolStripMenuItem.Visible = False
        End If
        If Me.EnvironmentalModelingToolStripMenuItem1.DropDownItems.Count <= 0 Then
            Me.EnvironmentalModelingToolStripMenuItem1.Visible = False
        End If

        ' Top-level menus with no items are hidden. DropDownItems.Count includes hidden items, so
        ' Modeling stays visible while its three fixed sub-menus exist, even if all three are
        ' hidden.
        For Each item As ToolStripItem In MenuStrip1.Items
            If TypeOf item Is ToolStripMenuItem Then
                Dim menuItem As ToolStripMenuItem = item
                If menuItem.DropDownItems.Count <= 0 Then
                    menuItem.Visible = False
                End If
            End If
        Next

        ' The default pane factory is wrapped rather than replaced, and this happens before the
        ' command bar is shown, so every pane created from here on uses the wrapper.
        pnlMainWnd.Theme.Extender.DockPaneFactory = New SynergyDockPaneFactory(pnlMainWnd.Theme.Extender.DockPaneFactory)

        ' The group panels are adjusted before the pane is first shown.
        frmCommandBarPane.AdjustCollapsingGroupPanels()

        frmCommandBarPane.Show(pnlMainWnd)

        ' Command bar links reuse the menu handlers, so each action has a single implementation.
        AddHandler frmCommandBarPane.clToolsOptions.Click, AddressOf OptionsToolStripMenuItem_Click
        AddHandler frmCommandBarPane.clCheckforUpdates.Click, AddressOf CheckForUpdates2ToolStripMenuItem_Click
        AddHandler frmCommandBarPane.clPortfolioProjects.Click, AddressOf MyPortfolioToolStripMenuItem_Click
        AddHandler frmCommandBarPane.clEnvLibrary.Click, AddressOf EnvironmentsLibraryToolStripMenuItem_Click

        ' The Importer menu item exists only for the plugin with this id, and only when that
        ' plugin is visible. The plugin supplies both the icon and the click handler.
        Dim importerPlugin As com.galdalor.pelnevan.synergy.pluginAPI.SynergyPlugin = com.galdalor.pelnevan.synergy.pluginAPI.SynergyPluginManager.findPlugin( _
            "com.galdalor.pelnevan.synergy.plugins.importer")
        If importerPlugin Is Nothing Then
            Me.ImporterToolStripMenuItem.Visible = False
        ElseIf importerPlugin.isPluginVisible Then
            Me.ImporterToolStripMenuItem.Visible = True
            Me.ImporterToolStripMenuItem.Enabled = True
            Me.ImporterToolStripMenuItem.Image = importerPlugin.getMenuItemBitmap()
            AddHandler Me.ImporterToolStripMenuItem.Click, importerPlugin.getMenuItemHandler()
        Else
            Me.ImporterToolStripMenuItem.Visible = False
        End If


        ' Appends the active developer switches to the title. For example, with the developer flag
        ' and the dev proxy host on, the title ends with "( dev devProxyHost )".
        If bDeveloperFlag Or bUseDevProxyHost Or bUseDevProxyPath Then
            Me.Text &= "   ( "
            If bDeveloperFlag Then
                Me.Text &= "dev "
            End If
            If bUseDevProxyHost Then
                Me.Text &= "devProxyHost "
            End If
            If bUseDevProxyPath Then
                Me.Text &= "devProxyPath "
            End If
            Me.Text &= ")"
        End If

    End Sub

    Private Sub frmMainSynergy_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown can be raised more than once, so this guard makes the startup sequence run only
        ' once (and not at all after Load has closed the form, which Mono still shows).
        If Not bShown And bValidActivation Then
            bShown = True

            ' Restoring the layout comes first, so the licensing and other dialogs open over a
            ' correctly sized window.
            restoreWindowPosition()

            ' disable everything until they login
            If Not CheckLicensing() Then
                ' Without a valid base entitlement the application closes here. bShown is already
                ' True, so FormClosing still saves the layout.
                Me.Close()
                Return
            End If

            If Not RegistryUtil.checkFileAssociations() Then
                Dim msg As String = String.Format(My.Resources.MSG_FILE_ASSOCIATIONS_CHANGED, vbCrLf)
                MessageBox.Show(msg, My.Resources.TITLE_FILE_ASSOCIATIONS_CHANGED, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' When associations cannot be set from this process, the separate registration
                ' tool is launched with administrator rights.
                If Not RegistryUtil.setFileAssociations() Then
                    ' need to request admin permissions and then run the tool again
                    Dim registerExtensionsTool As String = AssemblyUtil.Instance.getApplicationDirectory() + "\" + "SynergyRegisterExtensions.exe"
                    BootCommon.Instance.runAsAdmin(registerExtensionsTool)
                End If
            End If

            Dim bShowNews As Boolean = settings.getValue("Startup", "bShowNews", True)
            Dim bShowTips As Boolean = settings.getValue("Startup", "bShowTips", True)

            UpdateUserContext()

            ' News and Tips open only when both the setting allows them and the one-shot flag is
            ' still set.
            If bNewsOnce And bShowNews Then
                bNewsOnce = False
                ShowForm(New frmNews)
            End If

            If bTipsOnce And bShowTips Then
                bTipsOnce = False
                ShowForm(New frmTips)
            End If

            ' Check for messages of the day
            ' repeat the call to Instance to refresh the message of the day in case the user logged in
            '   as an external user after the framework started
            Dim fMessageOfTheDay As New frmMessageOfTheDay(motdXml)
            ' The message dialog opens only when frmMessageOfTheDay reports new messages. The Help
            ' menu item shows it unconditionally.
            If fMessageOfTheDay.NewMessages Then
                fMessageOfTheDay.ShowDialog(Me)
            End If

            ' start usage counting
            startUsageTimeCounter()

            ' give plugins access to MyPortfolio save dialog
            MyPortfolioSaveAsDialog.PortfolioProvider = MyPortfolioProvider.Instance
            ' Both portfolio dialogs get their provider here, before any auto-started plugin opens
            ' and might use them.
            MyPortfolioOpenDialog.PortfolioProvider = MyPortfolioProvider.Instance

            Dim pluginMgr As SynergyPluginManager = SynergyPluginManager.getInstance()
            Dim plugins() As SynergyPlugin = pluginMgr.getPlugins()
            For Each plugin As SynergyPlugin In plugins
                ' Only plugins that are auto-started, enabled and visible open a form at startup.
                ' An openNewForm that returns Nothing is tolerated.
                If plugin.isPluginAutoStarted() AndAlso plugin.isPluginEnabled() AndAlso plugin.isPluginVisible() Then
                    ' open existing dockable windows for 
                    Dim frmPlugin As SynergyForm = plugin.openNewForm(Nothing, Nothing)
                    If frmPlugin IsNot Nothing Then
                        frmPlugin.Activate()
                    End If
                End If
            Next

            ' Runs last, so queued files are imported only after plugins, dialogs and the
            ' portfolio provider are ready.
            processImportQueueFiles()
        End If
    End Sub

#End Region

#Region " Command Bar Methods and Event Handlers "

    ''' <summary>
    ''' Add a plugin to the command bar and the main menu
    ''' </summary>
    ''' <param name="plugin"></param>
    ''' <remarks></remarks>
    Private Sub addPlugin(ByVal plugin As SynergyPlugin)
        ' Every plugin gets a command bar link, even an invisible one. Only visible plugins also
        ' get a menu entry.
        If plugin IsNot Nothing Then
            Dim cmdLink As CommandLink = frmCommandBarPane.AddCommandLink(plugin)
            AddHandler cmdLink.Click, plugin.getCommandLinkHandler()

            If plugin.isPluginVisible Then
                Dim tsmenu As ToolStripItem = Nothing

                ' The category selects the menu. METRICS entries go under Reference, both modeling
                ' flavours go under Modeling, and an unlisted category gets no menu item.
                Dim category As SynergyPluginCategory = plugin.getMenuItemCategory()
                If category = SynergyPluginCategory.PLANNING Then
                    tsmenu = Me.PlanningToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.MODELING Then
                    tsmenu = Me.ModelingToolStripMenuItem1.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.MODELING_CAPACITY Then
                    tsmenu = Me.CapacityModelingToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.MODELING_PERFORMANCE Then
                    tsmenu = Me.PerformanceSizingToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.MODELING_ENVIRONMENTAL Then
                    tsmenu = Me.EnvironmentalModelingToolStripMenuItem1.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.DESIGNERS Then
                    tsmenu = Me.DesignersToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.REPORTS Then
                    tsmenu = Me.ReportsToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.METRICS Then
                    tsmenu = Me.ReferenceToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                ElseIf category = SynergyPluginCategory.TOOLS Then
                    tsmenu = Me.ToolsToolStripMenuItem.DropDownItems.Add(plugin.getMenuItemText(), plugin.getMenuItemBitmap(), plugin.getMenuItemHandler())
                End If

                If tsmenu IsNot Nothing Then
                    ' A disabled plugin still shows its menu entry, greyed out.
                    tsmenu.Enabled = plugin.isPluginEnabled()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the saved window bounds, clamped to the current screen's working area, and then the
    ''' command bar's dock state, group states and visibility. Missing or unparsable values stay at
    ''' -1 and take defaults.
    ''' </summary>
    Private Sub restoreWindowPosition()
        Dim strBounds As String = settings.getValue("Startup", "Position", Nothing)
        Dim recDesktop As Drawing.Rectangle = Screen.FromControl(Me).WorkingArea
        Dim nInset As Integer = 20
        Dim sValues() As String
        Dim nDockState, nXWinPos, nYWinPos, nWinWidth, nWinHeight As Integer
        nWinWidth = -1
        nWinHeight = -1
        nXWinPos = -1
        nYWinPos = -1

        If strBounds IsNot Nothing Then
            sValues = strBounds.Split(","c)
            ' Anything other than exactly four parts is ignored, and a part that fails to parse
            ' leaves its value at -1.
            If sValues.Length = 4 Then
                Integer.TryParse(sValues(0), nXWinPos)
                Integer.TryParse(sValues(1), nYWinPos)
                Integer.TryParse(sValues(2), nWinWidth)
                Integer.TryParse(sValues(3), nWinHeight)
            End If
        End If

        ' Example with a 1920x1040 working area and a saved "100,50,2000,900": the width is capped
        ' at 1920, the height of 900 fits, x is pulled back to 0 because 100+1920 exceeds 1920,
        ' and y stays at 50.
        If nWinWidth <= 0 Then
            ' With no saved width, the window fills the working area minus a 20-pixel inset on
            ' each side, but never gets smaller than the designer size.
            nWinWidth = Math.Max(Me.Size.Width, (recDesktop.Width - (nInset * 2)))
        ElseIf nWinWidth > recDesktop.Width Then
            nWinWidth = recDesktop.Width
        End If

        If nWinHeight <= 0 Then
            nWinHeight = Math.Max(Me.Size.Height, (recDesktop.Height - (nInset * 2)))
        ElseIf nWinHeight > recDesktop.Height Then
            nWinHeight = recDesktop.Height
        End If

        If nXWinPos <= 0 Then
            ' Zero or negative x means the window is centred horizontally. The x-positions of a
            ' second monitor at negative coordinates are not preserved.
            nXWinPos = CInt(Math.Max(0, (recDesktop.Width - nWinWidth) / 2))
        ElseIf nXWinPos + nWinWidth > recDesktop.Width Then
            nXWinPos = recDesktop.Width - nWinWidth
        End If

        If nYWinPos <= 0 Then
            nYWinPos = CInt(Math.Max(0, (recDesktop.Height - nWinHeight) / 2))
        ElseIf nYWinPos + nWinHeight > recDesktop.Height Then
            nYWinPos = recDesktop.Height - nWinHeight
        End If
        SetDesktopBounds(nXWinPos, nYWinPos, nWinWidth, nWinHeight)

        nDockState = settings.getValue("CommandBar", "nDockState", -1)
        ' Only a positive saved dock state is applied. A missing value (-1) or 0 falls back to the
        ' left edge.
        If (nDockState >= 0) And Not nDockState = 0 Then
            frmCommandBarPane.DockState = nDockState
        Else
            frmCommandBarPane.DockState = DockState.DockLeft
        End If

        Dim strValues() As String
        strValues = settings.getSectionKeys("CommandBar")
        If Not strValues Is Nothing Then
            Dim strName As String
            Dim strValue As String
            For Each strName In strValues
                ' Every other key in the section is treated as a possible group panel name. Only
                ' "open" or "closed", in any letter case, act, so values such as "True" or "5"
                ' from other keys are ignored.
                If strName.CompareTo("DockState") <> 0 Then
                    strValue = settings.getValue("CommandBar", strName, Nothing)
                    If Not strValue Is Nothing Then
                        If StringComparer.InvariantCultureIgnoreCase.Compare(strValue, "open") = 0 Then
                            frmCommandBarPane.SetGroupPanelExpandState(strName, True)
                        ElseIf StringComparer.InvariantCultureIgnoreCase.Compare(strValue, "closed") = 0 Then
                            frmCommandBarPane.SetGroupPanelExpandState(strName, False)
                        End If
                    End If
                End If
            Next
        End If

        Dim bShowCommandBar As Boolean = settings.getValue("CommandBar", "bShowCommandBar", True)
        If Not bShowCommandBar Then
            ' Hiding comes last, so the dock state and group states above are already applied when
            ' the pane is shown again.
            frmCommandBarPane.Hide()
        End If

    End Sub

    Private Sub MessageOfTheDayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MessageOfTheDayToolStripMenuItem.Click
        Dim fMessageOfTheDay As New frmMessageOfTheDay(motdXml)
        fMessageOfTheDay.ShowDialog(Me)
    End Sub

    Private Function CheckLicensing() As Boolean
        ' Licensing depends only on the "synergy_base" entitlement. The check for expiring
        ' entitlements runs only when that entitlement is valid.
        Dim bValid As Boolean = LoginUtil.Instance.isEntitlemntValid("synergy_base")
        If bValid Then
            LoginUtil.Instance.checkForExpiringEntitlements()
        End If

        If Not bValid Then

            HtmlMessageBox.ShowMessage(Me, My.Resources.TITLE_INVALID_LICENSE, My.Resources.MSG_INVALID_LICENSE, Nothing, HtmlMessageBox.MessageIcon.Exclamation)
        End If

        Return bValid
    End Function

    ' This function checks are directory mentioned in back and default file is same ,return true if same
    Private Function isDefaultAndBackupDirSame(ByVal defaultFile As String) As Boolean
        Dim backUpFile As String
        Dim defaultDir As String
        Dim backUpDir As String
        Dim bSameDir As Boolean = False
        backUpFile = settings.getValue("MyPortfolio", "MyPortfolioBackupFile", Nothing)

        defaultDir = IO.Path.GetDirectoryName(defaultFile)

        backUpDir = Nothing
        ' With no backup file configured, backUpDir stays Nothing.
        If backUpFile IsNot Nothing Then
            backUpDir = IO.Path.GetDirectoryName(backUpFile.Trim())
        End If

        If defaultDir = backUpDir Then
            bSameDir = True
        End If

        Return bSameDir
    End Function

#End Region

#Region " ICommandBar Interface Methods "

#End Region

#Region " Usage Metrics methods "

    ''' <summary>
    ''' A background worker that only produces a one-second tick. All the idle logic runs in
    ''' ProgressChanged, which a BackgroundWorker started from the UI thread raises on that thread.
    ''' </summary>
    Private WithEvents bgwIdleDetector As BackgroundWorker
    Private bCheckIdleTime As Boolean = False
    Private lLastIdleTime As Long = 0
    Private bLastForeground As Boolean = False
    Private usageCounter As New UsageTimeCounter()
    ''' <summary>
    ''' Milliseconds without input before an active session counts as idle.
    ''' </summary>
    Private Const lIdleThreshold As Integer = 30000      ' thirty secs

    Private Sub startUsageTimeCounter()
        usageCounter.start(False)

        ' start background task to track idle time that checks every N seconds
        bgwIdleDetector = New BackgroundWorker
        ' ReportProgress requires this switch. Without it, the worker throws on the first tick.
        bgwIdleDetector.WorkerReportsProgress = True
        bgwIdleDetector.RunWorkerAsync()
    End Sub

    Private Sub bgwIdleDetector_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwIdleDetector.DoWork
        bCheckIdleTime = True

        ' The loop runs until FormClosed clears bCheckIdleTime.
        While bCheckIdleTime = True
            bgwIdleDetector.ReportProgress(1)
            Threading.Thread.Sleep(1000)
        End While
    End Sub

    Private Sub bgwIdleDetector_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwIdleDetector.ProgressChanged
        ' The system idle time is compared with the previous tick's value, which lets the code
        ' tell whether input arrived in between.
        Dim lLastTime As Long = modWinUtil.GetSystemIdleTime()
        Dim bForeground As Boolean = modWinUtil.IsForegroundWindow(Me)
        ' While idle, the session becomes active again only when the window is in the foreground
        ' and one of three things holds: it has just come to the front, the idle time dropped
        ' since the last tick because of new input, or the idle time is 0.
        If usageCounter.IsIdle Then
            If bForeground Then
                If bLastForeground = False Or _
                    lLastTime < lLastIdleTime Or _
                    lLastTime = 0 Then
                    handleIdleChanged(False, 0)
                End If
            End If
        Else
            ' While active, the session turns idle as soon as the window leaves the foreground or
            ' input has been absent for 30 seconds. For example, readings of 29000 and then 30000
            ' switch it at the second tick with 30 seconds.
            If bForeground = False Or lLastTime >= lIdleThreshold Then
                handleIdleChanged(True, lLastTime)
            End If
        End If
        ' The values are stored for comparison at the next tick.
        lLastIdleTime = lLastTime
        bLastForeground = bForeground
    End Sub

    Private Sub handleIdleChanged(ByVal bIdle As Boolean, ByVal lIdleTime As Long)
        ' Milliseconds become whole seconds. CLng rounds half to even, so 30500 ms gives 30.
        Dim nIdleSeconds As Long = CLng(lIdleTime / 1000)
        ' The console trace appears only when the counter reports a real change and the developer
        ' flag is set.
        If usageCounter.handleIdleChanged(bIdle, nIdleSeconds) Then
            If bDeveloperFlag Then
                Console.WriteLine(String.Format("{0}   {1}   total idle:  {2}", DateTime.Now.ToLongTimeString(), _
                                  IIf(usageCounter.IsIdle, "Idle", "Active"), usageCounter.TotalIdleTime))
            End If
        End If

        ' Every open plugin form is notified on each call, whether or not the counter reported a
        ' change.
        For Each frmPlugin As SynergyForm In lstOpenPluginForms
            frmPlugin.IdleStateChanged(bIdle, nIdleSeconds)
        Next
    End Sub

    Friend Function getUsageMetricsData() As String
        ' Returns the usage counter's metrics text as is.
        Return usageCounter.getMetricsValue()
    End Function

#End Region

End Class
