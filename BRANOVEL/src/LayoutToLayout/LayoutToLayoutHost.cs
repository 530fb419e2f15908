/*
 * Shows its child where its LayoutToLayoutTarget is laid out: on each layout pass of the target
 * (LayoutToLayoutTarget calls UpdateFromTarget) the host takes the target's size and moves by the
 * target's offset within the host's own parent, at whose origin the host sits (a Canvas, or a cell
 * laid over the target's panel).
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;

namespace LayoutToLayout {

  /// <summary>
  /// Defines the host that follows a <see cref="LayoutToLayoutTarget"/>.
  /// </summary>
  public class LayoutToLayoutHost : Decorator {

    /// <summary>
    /// The <see cref="DependencyProperty"/> identifier for the
    /// <see cref="Target"/> dependency property.
    /// </summary>
    public static readonly DependencyProperty TargetProperty =
      DependencyProperty.Register(
        "Target",
        typeof(LayoutToLayoutTarget),
        typeof(LayoutToLayoutHost),
        null
      );

    /// <summary>
    /// Gets or sets the <see cref="LayoutToLayoutTarget"/> whose place the host takes.
    /// </summary>
    public LayoutToLayoutTarget Target {
      get { return (LayoutToLayoutTarget)GetValue(TargetProperty); }
      set { SetValue(TargetProperty, value); }
    }

    /// <summary>
    /// Takes the target's size and position; nothing happens until both have a common parent.
    /// </summary>
    public void UpdateFromTarget() {
      UIElement parent = VisualParent as UIElement;
      if (Target == null || parent == null || !Target.IsDescendantOf(parent)) {
        return;
      }
      Point offset = Target.TranslatePoint(new Point(), parent);
      Width = Target.ActualWidth;
      Height = Target.ActualHeight;
      RenderTransform = new TranslateTransform(offset.X, offset.Y);
    }
  }
}
