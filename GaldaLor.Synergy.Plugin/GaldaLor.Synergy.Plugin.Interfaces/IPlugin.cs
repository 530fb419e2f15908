/*
 * A tool of the WPF program, found by MEF as an [Export(typeof(IPlugin))]. The program lists it
 * by category and order, shows its texts and icons, and asks it for its view of a scenario.
 */
using System;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IPlugin
    {
        string Id { get; }
        string Name { get; }
        string ButtonText { get; }
        Version Version { get; }
        int Order { get; }
        IPluginCategory Category { get; }
        string MenuText { get; }
        string HelpUrl { get; }
        string SupportEmailAddress { get; }
        bool IsVisible();
        bool IsEnabled();
        BitmapImage JumboPluginBitmap { get; }
        BitmapImage LargePluginIcon { get; }
        BitmapImage MediumPluginBitmap { get; }
        BitmapImage SmallPluginBitmap { get; }
        BitmapImage TinyPluginBitmap { get; }
        UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata);
        ToolbarCloseButtons ToolbarCloseButtons { get; }
    }
}
