/*
 * Lets any Selector, such as a list, run a command when it is double-clicked, using only two
 * attached properties set in markup or code. Setting HandleDoubleClick to true on a Selector hooks
 * its MouseDoubleClick event. When a click arrives, the handler reads
 * CommandToRunOnMouseDoubleClick from the same element and runs it. The command is looked up only
 * at click time, so it can be set or changed before or after the flag.
 */
using System.Windows;
using System.Windows.Input;
using System.Windows.Controls.Primitives;
using System.Windows.Controls;
using GaldaLor.Synergy.Core.ViewModelSupport;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
  public static class DoubleClickCommandBehavior
  {
    // Using a DependencyProperty as the backing store for HandleDoubleClick.  
    //This enables animation, styling, binding, etc...
    public static readonly DependencyProperty HandleDoubleClickProperty =
        DependencyProperty.RegisterAttached("HandleDoubleClick", typeof(bool),
        typeof(DoubleClickCommandBehavior), new FrameworkPropertyMetadata(false, OnHandleDoubleClickChanged));


    // Using a DependencyProperty as the backing store for CommandToRunOnMouseDoubleClick.  
    //This enables animation, styling, binding, etc...
    public static readonly DependencyProperty CommandToRunOnMouseDoubleClick =
        DependencyProperty.RegisterAttached("CommandToRunOnMouseDoubleClick",
        typeof(ComposableCommand), typeof(DoubleClickCommandBehavior), new FrameworkPropertyMetadata(null));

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

    public static void OnHandleDoubleClickChanged(DependencyObject d,
        DependencyPropertyChangedEventArgs e)
    {
      Selector element = d as Selector;
      // Only a Selector whose new value is true gets hooked. Other elements are left as they
      // are, and a change to false on a Selector removes its subscription.
      if (element != null)
      {
        // Removing the handler before adding it keeps exactly one subscription, even if the flag
        // is set to true again later.
        element.MouseDoubleClick -= OnMouseDoubleClick;
        if ((bool)e.NewValue)
          element.MouseDoubleClick += OnMouseDoubleClick;
      }
    }

    public static void OnMouseDoubleClick(object sender, MouseButtonEventArgs e)
    {
      ICommand cmd =
          (ICommand)(sender as DependencyObject).GetValue(CommandToRunOnMouseDoubleClick);
      // The command runs with a null parameter, and only when one is set and CanExecute(null)
      // allows it. Otherwise the double-click is ignored.
      if (cmd != null && cmd.CanExecute(null))
      {
        cmd.Execute(null);
      }
    }
  }
}
