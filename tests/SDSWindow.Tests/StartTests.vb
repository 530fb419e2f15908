''' <summary>Job 1: the example shows the window; the WPF host's MEF catalogue collects the plug-in.</summary>
Public Class StartTests

    <Fact>
    Public Sub ExampleShowsTheWindowWithItsTreesEditorsAndOutputs()
        OnUi(Sub()
                 Dim dialogs As Integer = Seen.Count
                 Dim window As frmMain = StartWindow()
                 Try
                     ' The window starts without an error dialog.
                     Assert.Equal(dialogs, Seen.Count)
                     Dim filersTree As Control = Find(Of Control)(window, "UserControl_FilersTree1")
                     Assert.True(filersTree.Visible)
                     Assert.Same(window, filersTree.Parent.Parent.Parent.Parent.Parent.Parent.Parent.Parent)
                     Assert.Equal("SAN", Find(Of Control)(window, "UserControl_SANTree1").Parent.Text)
                     Assert.Equal(23, Find(Of TabControlAdv)(window, "TabControlAdv_Editors").TabPages.Count)
                     Dim outputs As IEnumerable(Of String) = From item As ToolStripItem In Menu(window, "OutputToolStripMenuItem").DropDownItems Select item.Text
                     Assert.Equal({"CLI Output", "RDS+ Questionnaire", "Visio Output", "Word Output"}, outputs.OrderBy(Function(n) n))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The host's catalogue collects parts by their Export attribute; it then reads the part's members,
    ''' whose WPF types Mono lacks, so the attribute is read here as the catalogue reads it.
    ''' </summary>
    <Fact>
    Public Sub PluginIsExportedForTheHostCatalogue()
        Dim exports = From t In GetType(frmMain).Assembly.GetTypes()
                      From attribute In Reflection.CustomAttributeData.GetCustomAttributes(t)
                      Where attribute.AttributeType Is GetType(System.ComponentModel.Composition.ExportAttribute)
                      Select t.Name & " " & CType(attribute.ConstructorArguments(0).Value, Type).FullName
        Assert.Equal({"StorageDesignStudioPlugin GaldaLor.Synergy.Plugin.Interfaces.IPlugin"}, exports)
    End Sub

End Class
