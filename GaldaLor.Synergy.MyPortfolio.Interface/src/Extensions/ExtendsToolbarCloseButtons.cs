/*
 * Turns a plug-in's ToolbarCloseButtons flags into the visibility of one scenario window button:
 * Visible when the flags include that button, Collapsed otherwise.
 */
using System.Windows;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Extensions
{
    public static class ExtendsToolbarCloseButtons
    {
        public static Visibility CheckVisibility(ToolbarCloseButtons buttons, ToolbarCloseButtons button)
        {
            return (buttons & button) == button ? Visibility.Visible : Visibility.Collapsed;
        }
    }
}
