Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Base of plug-in windows, shown by the framework as tabs of its dock panel. The constructor with
''' a plug-in keeps it in myPlugin and runs initializeForm (where subclasses build their controls);
''' data given to it fills the form through cloneFromData when the form loads, before its Load
''' handlers run (a subclass's field initializers run after this constructor and would undo what
''' cloneFromData set there). The tab's context menu offers the two close items that the framework
''' wires up.
''' </summary>
Public Class SynergyForm
    Inherits DockContent

    Protected myPlugin As SynergyPlugin = Nothing

    Public mnuCloseAllButThis As ToolStripMenuItem
    Public mnuCloseAllTabs As ToolStripMenuItem

    Private mDefaultFloatingSize As Size = Size.Empty
    Private mpPendingSource As MyPortfolioDataRootNode

    Public Sub New()
        mnuCloseAllButThis = New ToolStripMenuItem("Close All But This")
        mnuCloseAllTabs = New ToolStripMenuItem("Close All")
        TabPageContextMenuStrip = New ContextMenuStrip
        TabPageContextMenuStrip.Items.AddRange(New ToolStripItem() {mnuCloseAllButThis, mnuCloseAllTabs})
    End Sub

    Public Sub New(ByVal plugin As SynergyPlugin, ByVal mpSource As MyPortfolioDataRootNode)
        Me.New()
        myPlugin = plugin
        initializeForm()
        mpPendingSource = mpSource
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If mpPendingSource IsNot Nothing Then
            Dim mpSource As MyPortfolioDataRootNode = mpPendingSource
            mpPendingSource = Nothing
            cloneFromData(mpSource)
        End If
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Builds the form; runs inside the constructor, after myPlugin is set.
    ''' </summary>
    Protected Overridable Sub initializeForm()
    End Sub

    ''' <summary>
    ''' Fills the form from saved data of its plug-in.
    ''' </summary>
    Protected Overridable Sub cloneFromData(ByVal mpSource As MyPortfolioDataRootNode)
    End Sub

    ''' <summary>
    ''' Opens another form of the same plug-in, filled from a copy of mpData.
    ''' </summary>
    Protected Sub cloneForm(ByVal mpData As MyPortfolioDataRootNode)
        If myPlugin IsNot Nothing Then
            myPlugin.openNewForm(CType(MyPortfolioNodeFactory.Instance.cloneNode(mpData), MyPortfolioDataRootNode), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Told by the framework whenever the user's idle state is checked.
    ''' </summary>
    Public Overridable Sub IdleStateChanged(ByVal bIdle As Boolean, ByVal nIdleSeconds As Long)
    End Sub

    ''' <summary>
    ''' Size of the window when it floats; the form's size until one is set.
    ''' </summary>
    Public Property DefaultFloatingSize As Size
        Get
            Return If(mDefaultFloatingSize.IsEmpty, Me.Size, mDefaultFloatingSize)
        End Get
        Set(ByVal value As Size)
            mDefaultFloatingSize = value
        End Set
    End Property

End Class
