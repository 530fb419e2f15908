Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' A tab control that can hide its headers, paint its tabs itself with visual style renderers,
''' show multi-line tab titles and switch pages with an Alt mnemonic. Owner drawing starts only
''' after SetOwnerDraw is called.
''' </summary>
Public Class TabControlEx
    Inherits TabControl
    Private bShowTabs As Boolean = True
    ''' <summary>
    ''' WndProc reads this on every TCM_ADJUSTRECT message, so a change applies the next time
    ''' the control asks for its layout.
    ''' </summary>
    Public Property ShowTabs() As Boolean
        Get
            Return bShowTabs
        End Get
        Set(ByVal bValue As Boolean)
            bShowTabs = bValue
        End Set
    End Property
    Private arrTabLabels As String() = Nothing
    ''' <summary>
    ''' Optional per-tab format strings, indexed like TabPages. "{0}" in an entry becomes a line
    ''' break, so "Open{0}Orders" is drawn on two lines. A missing, Nothing or empty entry falls
    ''' back to the page's Text.
    ''' </summary>
    Public Property TabLabels() As String()
        Get
            Return arrTabLabels
        End Get
        Set(ByVal arrTabLabelsValue As String())
            arrTabLabels = arrTabLabelsValue
        End Set
    End Property
    ' this control declaions sets the screen
    Private bAltPressed As Boolean = False

    Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Must be called before owner drawing takes effect. OnPaint draws tabs only while DrawMode
    ''' is OwnerDrawFixed, and UserPaint makes the control paint through OnPaint.
    ''' </summary>
    Public Sub SetOwnerDraw()
        'Set DrawMode
        Me.DrawMode = TabDrawMode.OwnerDrawFixed

        'set style to let the TabControl paint itself
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        'painting background transparent
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' 4904 is TCM_ADJUSTRECT; answering it hides the tab headers when ShowTabs is off
        If m.Msg = 4904 AndAlso Not Me.ShowTabs Then
            m.Result = New System.IntPtr(1)
        Else
            MyBase.WndProc(m)
        End If
    End Sub
    ''' <summary>
    ''' Selects and focuses the first page whose Text has a matching &amp; mnemonic. Returning
    ''' False lets the key go on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        For Each p As TabPage In TabPages
            If Control.IsMnemonic(charCode, p.Text) Then
                SelectedTab = p
                Focus()
                Return True
            End If
        Next
        ' No success
        Return False
    End Function
    'Set ownerdraw paint
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        ' DrawControl runs only after SetOwnerDraw has set DrawMode; otherwise only the base
        ' painting happens.
        If DrawMode = TabDrawMode.OwnerDrawFixed Then
            DrawControl(e.Graphics)
        End If

    End Sub
    Private Sub DrawControl(ByVal g As Graphics)

        If Visible = False Then Exit Sub

        'if visual styles are enabled, draw the TabControl theme first
        If System.Windows.Forms.VisualStyles.VisualStyleRenderer.IsSupported Then
        Dim visualTheme As New System.Windows.Forms.VisualStyles.VisualStyleRenderer(System.Windows.Forms.VisualStyles.VisualStyleElement.Tab.Pane.Normal)

        ' The pane is drawn over DisplayRectangle moved down 1, widened by 1 and grown by the
        ' 3D border on every side. With (4,24,192,172) and a border of 2, it becomes
        ' (2,23,197,176).
        Dim rectPane As Rectangle = Me.DisplayRectangle

        rectPane.Y += 1
        rectPane.Width += 1

        Dim sysborder As Integer = SystemInformation.Border3DSize.Width

        rectPane.Inflate(sysborder, sysborder)

        visualTheme.DrawBackground(g, rectPane)
        End If


        'loop through tabpages and draw them and their titles
        For index As Integer = 0 To TabCount() - 1
            DrawTab(g, TabPages(index), index)
        Next
    End Sub

    Private Sub DrawTab(ByVal g As Graphics, ByVal tabPage As TabPage, ByVal nIndex As Integer)

        Dim tabBounds As Rectangle, imagebounds As Rectangle
        Dim tabforeColor As Brush
        tabBounds = GetTabRect(nIndex)

        Dim paddedBounds As RectangleF = GetTabRect(nIndex)
        Dim tabTitle As String
        Dim stringFlags As StringFormat
        Dim isSelected As Boolean

        isSelected = (Me.SelectedIndex = nIndex)

        If System.Windows.Forms.VisualStyles.VisualStyleRenderer.IsSupported Then
        If isSelected Then
            Dim selectedTheme As New System.Windows.Forms.VisualStyles.VisualStyleRenderer(System.Windows.Forms.VisualStyles.VisualStyleElement.Tab.TabItem.Pressed)
            ' The selected tab is drawn 10 pixels taller so it reaches into the pane, while
            ' unselected tabs are drawn 1 pixel lower.
            tabBounds.Height += 10
            selectedTheme.DrawBackground(g, tabBounds)
            selectedTheme.DrawEdge(g, tabBounds, System.Windows.Forms.VisualStyles.Edges.Diagonal, System.Windows.Forms.VisualStyles.EdgeStyle.Sunken, System.Windows.Forms.VisualStyles.EdgeEffects.Flat)
        Else
            Dim normalTheme As New System.Windows.Forms.VisualStyles.VisualStyleRenderer(System.Windows.Forms.VisualStyles.VisualStyleElement.Tab.TabItem.Normal)
            tabBounds.Y += 1
            normalTheme.DrawBackground(g, tabBounds)
            normalTheme.DrawEdge(g, tabBounds, System.Windows.Forms.VisualStyles.Edges.Diagonal, System.Windows.Forms.VisualStyles.EdgeStyle.Sunken, System.Windows.Forms.VisualStyles.EdgeEffects.Flat)
        End If
        End If

        ' An icon is drawn only for an ImageIndex that is valid in ImageList; otherwise the
        ' title keeps the full tab width.
        If tabPage.ImageIndex >= 0 AndAlso ImageList IsNot Nothing AndAlso tabPage.ImageIndex < ImageList.Images.Count AndAlso ImageList.Images(tabPage.ImageIndex) IsNot Nothing Then
            Dim imagemargin As Integer = 8
            Dim imagegap As Integer = 2
            Dim icon As Image = ImageList.Images(tabPage.ImageIndex)

            imagebounds = New Rectangle(tabBounds.X + imagemargin, tabBounds.Y + 1, icon.Width, icon.Height)
            Dim imageoffset As Single = imagemargin + icon.Width + imagegap
            ' Centers the icon vertically and moves the title right by margin, icon width and
            ' gap. A 16-pixel icon in a 20-pixel tab has its top 1 + (20-16)/2 = 3 pixels
            ' below the tab's top, and the text starts 8+16+2 = 26 pixels in.
            imagebounds.Y = imagebounds.Y + (tabBounds.Height - icon.Height) / 2
            paddedBounds.X += imageoffset
            paddedBounds.Width -= imageoffset
            g.DrawImage(icon, imagebounds)
        End If

        stringFlags = New StringFormat()
        stringFlags.Alignment = StringAlignment.Center
        stringFlags.LineAlignment = StringAlignment.Center

        ' Mnemonic underlines are shown only while bAltPressed is set, which means Alt was the
        ' last key pressed.
        If bAltPressed Then
            stringFlags.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        Else
            stringFlags.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Hide
        End If

        tabforeColor = Nothing

        tabforeColor = New SolidBrush(tabPage.ForeColor)

        tabTitle = tabPage.Text
        If (Not TabLabels Is Nothing) AndAlso ((TabLabels.Length > nIndex) AndAlso (Not TabLabels(nIndex) Is Nothing) AndAlso (TabLabels(nIndex).Length > 0)) Then
            tabTitle = String.Format(TabLabels(nIndex), Environment.NewLine)

        End If

        g.DrawString(tabTitle, Me.Font, tabforeColor, paddedBounds, stringFlags)

        tabforeColor.Dispose()
        stringFlags.Dispose()

    End Sub

    ' new code to detect mnemonised key and redraw the screen

    Private Sub handle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' put in check to see if ownerdraw else the event re-draw will not work.
        If DrawMode = TabDrawMode.OwnerDrawFixed Then
            ' bAltPressed is set only by an Alt press, which arrives as Keys.Menu, and is
            ' cleared by any other key; DrawTab reads the new state at the next paint.
            If e.KeyCode = Keys.Menu Then
                bAltPressed = True
            Else
                bAltPressed = False
            End If
            UpdateStyles()
        End If

    End Sub
End Class
