Imports System.IO
Imports CalreRix

''' <summary>
''' A read-only panel whose text boxes hold a project's details, and whose public properties are how
''' other code reads and writes those boxes. Populate fills the boxes from the single loaded Project
''' row, and ClearProject empties most of them. CurrentRecordID tracks which project is shown, with
''' -1 meaning none. RenameAllFiles takes the old names as arguments and the new names from the
''' boxes.
''' </summary>
Public Class UserControl_ProjectInfo
    Inherits SDSBaseUserControl

#Region "  Declarations  "

    'Here we added a property to make the control aware of what the current record is.  This could just as easily be
    'strings showing the names of the customer and project, but we ride on the index of the record.
    Public CurrentRecordID As Long = -1

    Private CustomerList As DataView

#End Region

#Region "  Events  "
    'We'll use two events here.  These are raised when we successfully add a record (tell the mothership that the new
    'record ID is available) and when we successfully close a project.
    Public Event ProjectAdded(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ProjectClosed(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "  Public properties  "
    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Company Name")> _
    Public Property CustomerName() As String
        Get
            ' Trimmed on read, so a name padded with spaces counts as empty in the save checks and
            ' is used without the padding when files are renamed; the setter stores the text as
            ' given.
            Return Me.TextBox_Customer.Text.Trim()
        End Get
        Set(ByVal value As String)
            Me.TextBox_Customer.Text = value
        End Set
    End Property


    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Project Name")> _
    Public Property ProjectName() As String
        Get
            Return Me.TextBox_ProjectName.Text.Trim()
        End Get
        Set(ByVal value As String)
            Me.TextBox_ProjectName.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Sales Order Number")> _
    Public Property SalesOrderNumber() As String
        Get

            ' The box text is returned only when the PartnerVersion setting exists and equals
            ' False. A missing key or a True value yields an empty string, although the setter
            ' still puts the text into the box.
            If SDS_Globals.ASPEN_Settings.ContainsKey("PartnerVersion") Then
                If SDS_Globals.ASPEN_Settings("PartnerVersion") = False Then
                    Return Me.TextBox_SalesOrder.Text
                Else
                    Return ""
                End If
            Else
                Return ""
            End If

        End Get
        Set(ByVal value As String)
            Me.TextBox_SalesOrder.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("PSA Project Number (GaldaLor internal only)")> _
    Public Property PSAProjectNumber() As String
        Get
            ' Follows the same PartnerVersion rule as SalesOrderNumber: outside a non-partner
            ' setting the caller always gets an empty string, whatever the box holds.
            If SDS_Globals.ASPEN_Settings.ContainsKey("PartnerVersion") Then
                If SDS_Globals.ASPEN_Settings("PartnerVersion") = False Then
                    Return Me.TextBox_PSAProject.Text
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            Me.TextBox_PSAProject.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Lead Consultant Name")> _
    Public Property ConsultantName() As String
        Get
            ' Trimmed like the customer and project names, so a name made only of spaces fails the
            ' required-field check in the save handler.
            Return Me.TextBox_LeadConsultant.Text.Trim()
        End Get
        Set(ByVal value As String)
            Me.textbox_LeadConsultant.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Email Address of lead consultant")> _
    Public Property ConsultantEmail() As String
        Get
            ' Returned untrimmed, and the save handler tests the raw box text, so a trailing space
            ' reaches IsValidEmail as it stands.
            Return Me.TextBox_ConsultantEmail.Text
        End Get
        Set(ByVal value As String)
            Me.TextBox_ConsultantEmail.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Lead Consultant Phone Number")> _
    Public Property ConsultantPhone() As String
        Get
            Return Me.TextBox_Phone.Text
        End Get
        Set(ByVal value As String)
            textBox_Phone.Text = value
        End Set
    End Property


    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Project Manager Name")> _
    Public Property ProjectManager() As String
        Get
            Return Me.TextBox_ProjectManager.Text
        End Get
        Set(ByVal value As String)
            TextBox_ProjectManager.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("GaldaLor")> _
    <System.ComponentModel.Description("Engagement Summary")> _
    Public Property EngagementSummary() As String
        Get
            Return TextBox_EngagementSummary.Text
        End Get
        Set(ByVal value As String)
            TextBox_EngagementSummary.Text = value
        End Set
    End Property
#End Region

#Region "  Constructors  "
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Only a PartnerVersion key whose value is True greys out the sales order and PSA boxes
        ' and their labels; with no key the controls keep their designer state.
        If SDS_Globals.ASPEN_Settings.ContainsKey("PartnerVersion") Then
            If SDS_Globals.ASPEN_Settings("PartnerVersion") Then
                Me.TextBox_SalesOrder.Enabled = False
                Me.TextBox_PSAProject.Enabled = False

                Me.Label_PSAProject.Enabled = False
                Me.Label_SalesOrder.Enabled = False
            End If
        End If

        ' Starts with empty names and -1 as the no-record marker, the same state that ClearProject
        ' restores.
        CustomerName = String.Empty

        Me.ProjectName = String.Empty
        Me.CurrentRecordID = -1
    End Sub
#End Region

#Region "  Event Handlers ..."


    ''' <summary>
    ''' The checks run in a fixed order: company name, project name, lead consultant, email, then
    ''' name validity. The first failure shows a message, moves focus to the offending box and ends
    ''' the handler, so only one problem is reported per click.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.CustomerName = "" Then
            MsgBox("Please enter a Company Name", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Missing Fields")
            Me.TextBox_Customer.Focus()
            Exit Sub
        End If

        If Me.ProjectName = "" Then
            MsgBox("Please enter a Project Name", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Missing Fields")
            Me.TextBox_ProjectName.Select()
            Exit Sub
        End If

        If Me.ConsultantName = "" Then
            MsgBox("Please enter a Lead Consultant Name", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Missing Fields")
            Me.TextBox_LeadConsultant.Select()
            Exit Sub
        End If

        ' An empty email passes, because the address is only checked when the box holds text.
        If Me.TextBox_ConsultantEmail.Text <> "" And Not CalreRix.ASPEN_Util.IsValidEmail(Me.TextBox_ConsultantEmail.Text) Then
            MsgBox("Please enter a valid Consultant Email", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Invalid Email")
            Me.TextBox_ConsultantEmail.Select()
            Exit Sub
        End If

        ' Because of the ElseIf, the project name is tested only when the customer name passes.
        ' Choosing Retry focuses and selects the bad box; choosing Cancel skips that and reaches
        ' the end of the handler in the same way.
        If Not CalreRix.ASPEN_Util.IsValidCustProjName(Me.CustomerName) Then

            If MsgBox("Invalid Customer Name", MsgBoxStyle.Exclamation + MsgBoxStyle.RetryCancel, "Invalid Name") = MsgBoxResult.Retry Then
                Me.TextBox_Customer.Focus()
                Me.TextBox_Customer.SelectAll()
                Exit Sub
            End If

        ElseIf Not CalreRix.ASPEN_Util.IsValidCustProjName(Me.ProjectName) Then
            If MsgBox("Invalid Project Name", MsgBoxStyle.Exclamation + MsgBoxStyle.RetryCancel, "Invalid Name") = MsgBoxResult.Retry Then

                Me.TextBox_ProjectName.Focus()
                Me.TextBox_ProjectName.SelectAll()

                Exit Sub
            End If
        End If

    End Sub

#End Region

#Region "  Control Methods ..."

    Public Sub Populate()
        'We'll do this until the old UI is sufficiently obsolete that I can get rid of the DataViews.

        'To get the project properties into the UI, we use the same method we used to get the RDS stuff, following
        'the orientation session on data binding given as a part of the 4.0 kickoff.

        'First, just set the current DS based on what we get from the most recently loaded XML file.  Not too much hackery here,
        'since this is a field-based UI.

        If FilerDS.Project.Rows.Count = 1 Then
            ' Fields are filled only when exactly one Project row is loaded; with zero or several
            ' rows the panel keeps whatever it showed before.
            With CType(FilerDS.Project.Rows(0), FilerDataSet.ProjectRow)

                'Additional step added to support the removal of fields
                'from the Customer and Project tables.

                'Get the customer and project records
                Dim customerRowArray As CustomerDataSet.CustomerRow()
                Dim projectRowArray As CustomerDataSet.ProjectRow()

                ' Apostrophes are doubled to suit DataTable filter syntax, so a company named
                ' O'Brien becomes the filter Name = 'O''Brien'.
                customerRowArray = CType(Global.CalreRix.SDS_Globals.CustomerDS.Customer.Select("Name = '" & .CompanyName.Replace("'", "''") & "'"), CustomerDataSet.CustomerRow())

                ' The project lookup is narrowed to the CustomerID of the first matching customer;
                ' when no customer matches, the project array is set to Nothing rather than an
                ' empty array.
                If customerRowArray.Length > 0 Then
                    projectRowArray = CType(Global.CalreRix.SDS_Globals.CustomerDS.Project.Select("Name = '" _
                                & .ProjectName.Replace("'", "''") & "' AND CustomerID = " & customerRowArray(0).CustomerID), CustomerDataSet.ProjectRow())
                Else
                    projectRowArray = Nothing
                End If

                'Add the project fields to the UI that we do not show in the UI
                'NOTE:  Some of these fields must be accepted by the control in order
                'to support data binding.
                CurrentRecordID = .ProjectID
                ' Values go through the property setters, so in a partner edition the sales order
                ' and PSA numbers still land in their boxes, and only the getters hide them.
                Me.CustomerName = .CompanyName
                Me.ConsultantName = .ConsultantName
                Me.ConsultantEmail = .ConsultantEmail
                Me.ConsultantPhone = .ConsultantPhone
                Me.ProjectName = .ProjectName
                Me.SalesOrderNumber = .SalesOrderNumber
                Me.PSAProjectNumber = .PSAProjectNumber
                Me.ProjectManager = .ProjectManager
                Me.EngagementSummary = .EngagementSummary
            End With
        End If
    End Sub

    ''' <summary>
    ''' Resets the record marker and six fields. The consultant name, email and phone boxes keep
    ''' their current text.
    ''' </summary>
    Public Sub ClearProject()
        CurrentRecordID = -1
        Me.CustomerName = ""
        Me.ProjectName = ""
        Me.ProjectManager = ""
        Me.SalesOrderNumber = ""
        Me.PSAProjectNumber = ""
        Me.EngagementSummary = ""
    End Sub

    'Here's a bit of work I am commiting to the 4.0 project.  This is so that people don't waste so much time capturing 
    'output files, saving them in a ton of places and trying to keep track of how old each is.
    Private Function RenameAllFiles(ByVal OldCustomerName As String, ByVal OldProjectName As String) As Boolean
        'This routine will attempt to rename *all* the output generated for the project in the output dir
        'and acknowledge that it has renamed every file that had
        'the OldCustomerName_OldProjectName_ prefix
        'If this is changed, consider doing this for saves as well

        'This strings are used similarly to those in the SaveProject code to force a save of the current project
        'to the friendly directory structure so that people can find their outputs easily

        'Glitch-fix:  survey generator is writing C:\\<outputpath>\<customername>\...\ <---- note double-slash
        'replace to fix

        Dim OutputDir As String = CalreRix.ASPEN_Util.GenerateSaveDir(SDS_Globals.ASPEN_Settings("OutputPath"), OldCustomerName, OldProjectName) & "\RecentSaveFiles"

        ' The new names come from the CustomerName and ProjectName properties, so the boxes must
        ' already hold them when this runs, with the old names passed in. Each file in
        ' RecentSaveFiles has its old prefix swapped, e.g. Acme_Alpha_1.xml becomes
        ' Acme2_Beta_1.xml for customer Acme2 and project Beta.
        If Directory.Exists(OutputDir) Then

            For Each FileName In Directory.GetFiles(OutputDir)
                Dim NewFileName As String

                ' Doubled backslashes are collapsed before the new name is built, so the Replace
                ' and File.Move below work on single-separator paths.
                FileName = FileName.Replace("\\", "\")

                NewFileName = FileName.Replace(OldCustomerName & "_" & OldProjectName, CustomerName & "_" & ProjectName)

                ' A file is skipped when the target name already exists, so nothing is
                ' overwritten. The first failed move returns False at once, and renames already
                ' done are not undone.
                If File.Exists(FileName) AndAlso Not File.Exists(NewFileName) Then

                    Try
                        File.Move(FileName, NewFileName)
                    Catch ex As Exception
                        Return False
                    End Try

                End If

            Next

        End If

        ' Next, the main save file is renamed to the new file name but stays in the old save
        ' directory.
        Dim BaseOutputDir As String = SDS_Globals.ASPEN_Settings("OutputPath")

        'Now move the old save file and rename it, but leave the new one in the directory
        'because we will need it to do the final save and I don't want to write code
        'to do more edge cases
        If File.Exists(CalreRix.ASPEN_Util.GenerateSaveFilePath(BaseOutputDir, OldCustomerName, OldProjectName, "")) Then

            If Not File.Exists(CalreRix.ASPEN_Util.GenerateSaveDir(BaseOutputDir, OldCustomerName, OldProjectName) & "\" & CalreRix.ASPEN_Util.GenerateSaveFileName(BaseOutputDir, CustomerName, ProjectName, "")) Then

                Try
                    File.Move(CalreRix.ASPEN_Util.GenerateSaveFilePath(BaseOutputDir, OldCustomerName, OldProjectName, ""), CalreRix.ASPEN_Util.GenerateSaveDir(BaseOutputDir, OldCustomerName, OldProjectName) & "\" & CalreRix.ASPEN_Util.GenerateSaveFileName(BaseOutputDir, CustomerName, ProjectName, ""))
                Catch ex As Exception
                    Return False
                End Try

            End If

        End If

        'simple, kinda cheesy
        'try to do path in lowest possible directory and work up if the directories don't exist
        If Not Directory.Exists(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & CustomerName) Then
            ' The new customer folder is created first because Directory.Move needs the
            ' destination's parent to exist.
            Directory.CreateDirectory(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & CustomerName)
        End If

        If Directory.Exists(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & OldCustomerName & "\" & OldProjectName) Then

            Try
                ' Directory.Move fails when the destination exists, so an existing new project
                ' folder is deleted recursively, together with its contents, before the old folder
                ' is moved onto its path.
                If Directory.Exists(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & CustomerName & "\" & ProjectName) Then
                    Directory.Delete(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & CustomerName & "\" & ProjectName, True)
                End If

                Directory.Move(SDS_Globals.ASPEN_Settings("OutputPath") & "\" & OldCustomerName & "\" & OldProjectName, SDS_Globals.ASPEN_Settings("OutputPath") & "\" & CustomerName & "\" & ProjectName)
            Catch ex As Exception
                Return False
            End Try

        End If


        ' After a successful move the old project folder is gone and this check finds nothing. If
        ' the folder is still there, the non-recursive Delete removes it only when it is empty;
        ' otherwise it throws and the method returns False.
        Dim CandidateForDeletion As String = SDS_Globals.ASPEN_Settings("OutputPath") & "\" & OldCustomerName & "\" & OldProjectName

        If Directory.Exists(CalreRix.ASPEN_Util.FixFileName(CandidateForDeletion)) Then

            Try
                Directory.Delete(CalreRix.ASPEN_Util.FixFileName(CandidateForDeletion))
            Catch ex As Exception
                Return False
            End Try

        End If

        ' Reached only when every step either succeeded or was skipped because its source was
        ' absent or its target already existed.
        Return True


    End Function


#End Region

End Class
