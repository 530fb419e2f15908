''' <summary>
''' The base of the Storage Design Studio editors and trees: frmMain hands each one the open project
''' through SetProject, and the project's ProjectClosed event reaches ProjectClosedHandler.
''' </summary>
Public Class SDSBaseUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The open project, its dataset and the helper over that dataset; an empty project of its own
    ''' until SetProject, so that the editors' constructors may bind to them.
    ''' </summary>
    Public project As New SDSProject()
    Public FilerDS As FilerDataSet = project.FilerDS
    Public helper As DBHelper = project.helper

    ''' <summary>
    ''' Takes the project. SDSProject keeps one dataset for every load, so the dataset and helper
    ''' stay valid for the window's life; handing the same project again does not add a second
    ''' ProjectClosed handler.
    ''' </summary>
    Public Overridable Sub SetProject(ByRef proj As SDSProject)
        RemoveHandler project.ProjectClosed, AddressOf ProjectClosedHandler
        project = proj
        FilerDS = proj.FilerDS
        helper = proj.helper
        AddHandler project.ProjectClosed, AddressOf ProjectClosedHandler
    End Sub

    ''' <summary>True while the project loads, when the editors leave the dataset's row events to the load.</summary>
    Public ReadOnly Property IsProjInitializing() As Boolean
        Get
            Return project.initializing
        End Get
    End Property

    ''' <summary>Runs when the project closes; the editors clear their fields.</summary>
    Protected Overridable Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

End Class
