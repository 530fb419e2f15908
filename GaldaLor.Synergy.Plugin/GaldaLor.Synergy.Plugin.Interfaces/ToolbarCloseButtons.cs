/*
 * Which buttons the scenario window shows for the open tool. CloseOnly is another name of
 * CloseButton.
 */
using System;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    [Flags]
    public enum ToolbarCloseButtons
    {
        CloseButton = 1,
        CloseOnly = CloseButton,
        Minimize = 2,
        Ok = 4,
        Cancel = 8,
        CloseWorkspace = 16,
        ShowCloseButtonNextToPluginText = 32,
        ShowCloseButtonNextToTitleBarText = 64,
        MultipleSystems = 128,
        AddButton = 256,
        UpdateButton = 512
    }
}
