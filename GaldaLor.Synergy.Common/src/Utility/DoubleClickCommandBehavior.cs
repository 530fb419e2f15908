/*
 * Attached behaviour that runs a command when a Selector such as a ListBox is double-clicked.
 * Setting HandleDoubleClick to true subscribes one shared static handler. At click time that
 * handler reads CommandToRunOnMouseDoubleClick from the control and executes it with a null
 * parameter if CanExecute allows.
 */
using System;
using System.Windows;
using System.Windows.Controls.Primitives;
using GaldaLor.Synergy.Core.ViewModelSupport;
using System.Windows.Input;

namespace GaldaLor.Synergy.Common.Utility
{
    public static class DoubleClickCommandBehavior
    {
        /// <summary>
        /// Only the change callback does any work; the click handler never reads the stored bool.
        /// </summary>
        public static readonly DependencyProperty HandleDoubleClickProperty =
            DependencyProperty.RegisterAttached("HandleDoubleClick", typeof(bool), typeof(DoubleClickCommandBehavior),
            new FrameworkPropertyMetadata(false, new PropertyChangedCallback(OnHandleDoubleClickChanged)));

        public static readonly DependencyProperty CommandToRunOnMouseDoubleClick =
            DependencyProperty.RegisterAttached("CommandToRunOnMouseDoubleClick", typeof(ComposableCommand), typeof(DoubleClickCommandBehavior),
            new FrameworkPropertyMetadata((ComposableCommand)null));

        public static bool GetHandleDoubleClick(DependencyObject d)
        {
            return (bool)d.GetValue(HandleDoubleClickProperty);
        }

        public static void SetHandleDoubleClick(DependencyObject d, bool value)
        {
            d.SetValue(HandleDoubleClickProperty, value);
        }

        public static ComposableCommand GetCommandToRunOnMouseDoubleClick(DependencyObject d)
        {
            return (ComposableCommand)d.GetValue(CommandToRunOnMouseDoubleClick);
        }

        public static void SetCommandToRunOnMouseDoubleClick(DependencyObject d, ComposableCommand cmd)
        {
            d.SetValue(CommandToRunOnMouseDoubleClick, cmd);
        }

        public static void OnHandleDoubleClickChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
        {
            Selector control = d as Selector;

            // Non-Selector targets are ignored, and false removes the handler. Removing the handler before
            // adding it keeps a single subscription when true is set more than once.
            if (control != null)
            {
                control.MouseDoubleClick -= OnMouseDoubleClick;
                if ((bool)e.NewValue)
                {
                    control.MouseDoubleClick += OnMouseDoubleClick;
                }
            }
        }

        public static void OnMouseDoubleClick(Object sender, MouseButtonEventArgs e)
        {
            // The command is read at click time, so it may be set or replaced after
            // HandleDoubleClick. The value is cast to ICommand, and a double-click anywhere on the
            // control triggers it, not only a double-click on an item.
            ICommand cmd = (ICommand)(sender as DependencyObject).GetValue(CommandToRunOnMouseDoubleClick);
            if (cmd != null && cmd.CanExecute(null))
            {
                cmd.Execute(null);
            }
        }
    }
}
