Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports WeifenLuo.WinFormsUI.Docking


''' <summary>
''' Wraps the docking library's default pane factory. That factory creates every pane; panes
''' that float are then restyled as normal resizable windows and sized from the content's
''' DefaultFloatingSize when the content derives from SynergyForm.
''' </summary>
Public Class SynergyDockPaneFactory
    Implements DockPanelExtender.IDockPaneFactory

    ''' <summary>
    ''' Set in the constructor and used for every pane creation; if it is Nothing, every
    ''' CreateDockPane call throws.
    ''' </summary>
    Private myDefaultFactory As DockPanelExtender.IDockPaneFactory = Nothing

    Public Sub New(ByVal defaultFactory As DockPanelExtender.IDockPaneFactory)
        myDefaultFactory = defaultFactory
    End Sub

    ''' Set the parameters to allow a resizable, sizeable, moveable form
    Private Sub FixFloatingDockPane(ByVal newPane As DockPane, ByVal bFixSize As Boolean)

        ' Works on the pane's FloatWindow, so callers pass it only panes created to float.
        With newPane.FloatWindow
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            .ControlBox = True
            .ShowInTaskbar = True
            .ShowIcon = True
            .MaximizeBox = True
            .MinimizeBox = True
            ' The float window takes its icon from the pane's first content, so the pane must
            ' hold at least one content here.
            .Icon = CType(newPane.Contents(0).DockHandler.Icon, System.Drawing.Icon)

        End With

        If bFixSize Then

            'Try to set the default size according to the form
            Dim tmp As Object = newPane

            Dim sfDefault As SynergyForm = Nothing

            ' The pane is checked first, then its first content. IsSubclassOf is False for
            ' SynergyForm itself, so only derived forms match.
            If tmp.GetType.IsSubclassOf(GetType(SynergyForm)) Then
                sfDefault = CType(tmp, SynergyForm)
            ElseIf (Not newPane.Contents Is Nothing AndAlso newPane.Contents.Count > 0) Then
                Dim tmpContent As Object = newPane.Contents(0)
                If tmpContent.GetType.IsSubclassOf(GetType(SynergyForm)) Then
                    sfDefault = CType(tmpContent, SynergyForm)
                End If
            End If

            If Not sfDefault Is Nothing Then
                ' CalculateFormSize gets the float window and the form's preferred floating
                ' size, and its result replaces the size the library chose.
                Dim sizeNew As Size = modWinUtil.CalculateFormSize(newPane.FloatWindow, sfDefault.DefaultFloatingSize)
                newPane.FloatWindow.Width = sizeNew.Width
                newPane.FloatWindow.Height = sizeNew.Height
            End If
        End If

    End Sub

    Public Function CreateDockPane(ByVal content As WeifenLuo.WinFormsUI.Docking.IDockContent, _
                                   ByVal floatWindowBounds As System.Drawing.Rectangle, _
                                   ByVal show As Boolean) As WeifenLuo.WinFormsUI.Docking.DockPane _
                                  Implements WeifenLuo.WinFormsUI.Docking.DockPanelExtender.IDockPaneFactory.CreateDockPane

        Dim sizeNew As Size
        Dim tmp As Object = content

        If tmp.GetType.IsSubclassOf(GetType(SynergyForm)) Then
            Dim sf As SynergyForm = CType(tmp, SynergyForm)
            sizeNew = modWinUtil.CalculateFormSize(sf, sf.DefaultFloatingSize)
            ' floatWindowBounds is a ByVal structure. Changing Width and Height alters only
            ' the local copy passed to the default factory, while the caller's rectangle and
            ' its position stay as given.
            floatWindowBounds.Width = sizeNew.Width
            floatWindowBounds.Height = sizeNew.Height
        End If

        Dim newPane As DockPane
        newPane = myDefaultFactory.CreateDockPane(content, floatWindowBounds, show)
        ' For SynergyForm content the size is applied again after creation, this time computed
        ' against the created float window.
        FixFloatingDockPane(newPane, True)
        Return newPane

    End Function

    Public Function CreateDockPane(ByVal content As WeifenLuo.WinFormsUI.Docking.IDockContent, _
                                   ByVal previousPane As WeifenLuo.WinFormsUI.Docking.DockPane, _
                                   ByVal alignment As WeifenLuo.WinFormsUI.Docking.DockAlignment, _
                                   ByVal proportion As Double, _
                                   ByVal show As Boolean) As WeifenLuo.WinFormsUI.Docking.DockPane _
                                   Implements WeifenLuo.WinFormsUI.Docking.DockPanelExtender.IDockPaneFactory.CreateDockPane

        Dim newPane As DockPane
        ' The pane is docked beside another pane, so the default result is returned unchanged,
        ' with no float styling.
        newPane = myDefaultFactory.CreateDockPane(content, previousPane, alignment, proportion, show)
        Return newPane

    End Function

    Public Function CreateDockPane(ByVal content As WeifenLuo.WinFormsUI.Docking.IDockContent, _
                                   ByVal visibleState As WeifenLuo.WinFormsUI.Docking.DockState, _
                                   ByVal show As Boolean) As WeifenLuo.WinFormsUI.Docking.DockPane _
                                   Implements WeifenLuo.WinFormsUI.Docking.DockPanelExtender.IDockPaneFactory.CreateDockPane

        Dim newPane As DockPane
        newPane = myDefaultFactory.CreateDockPane(content, visibleState, show)
        ' Only a pane created directly in the Float state gets window styling and sizing.
        ' Docked, auto-hide and document states are left as the default factory made them.
        If (visibleState = DockState.Float) Then
            FixFloatingDockPane(newPane, True)
        End If
        Return newPane

    End Function

    Public Function CreateDockPane(ByVal content As WeifenLuo.WinFormsUI.Docking.IDockContent, _
                                   ByVal floatWindow As WeifenLuo.WinFormsUI.Docking.FloatWindow, _
                                   ByVal show As Boolean) As WeifenLuo.WinFormsUI.Docking.DockPane _
                                   Implements WeifenLuo.WinFormsUI.Docking.DockPanelExtender.IDockPaneFactory.CreateDockPane

        Dim newPane As DockPane

        'Try to size the floater according to the form
        Dim tmp As Object = content

        If tmp.GetType.IsSubclassOf(GetType(SynergyForm)) Then
            Dim sf As SynergyForm = CType(tmp, SynergyForm)
            ' The width comes straight from DefaultFloatingSize without CalculateFormSize, and
            ' the height from the main window's client area. For example, a 300x200 default
            ' floating size in a main window whose client area is 900 high gives a 300 by 900
            ' float window.
            floatWindow.Width = sf.DefaultFloatingSize.Width
            floatWindow.Height = frmMainSynergy.Instance.ClientSize.Height
        End If

        newPane = myDefaultFactory.CreateDockPane(content, floatWindow, show)
        ' bFixSize is False, so the width and height set above are kept and only the window
        ' styling is applied.
        FixFloatingDockPane(newPane, False)
        Return newPane

    End Function
End Class
