/*
 * A Border that calls UpdateFromTarget on its attached LayoutToLayoutHost each time WPF reports a
 * layout pass.
 */
using System.Windows;
using System.Windows.Controls;

namespace LayoutToLayout {

  /// <summary>
  /// Defines the target of a LayoutToLayoutHost.
  /// </summary>
  public class LayoutToLayoutTarget : Border {

    /// <summary>
    /// The <see cref="DependencyProperty"/> identifier for the
    /// <see cref="Host"/> dependency property.
    /// </summary>
    public static readonly DependencyProperty HostProperty =
      DependencyProperty.Register(
        "Host",
        typeof(LayoutToLayoutHost),
        typeof(LayoutToLayoutTarget),
        null
      );

    /// <summary>
    /// Gets or sets the associated <see cref="LayoutToLayoutHost"/>.
    /// </summary>
    public LayoutToLayoutHost Host {
      get { return (LayoutToLayoutHost)GetValue(HostProperty); }
      set { SetValue(HostProperty, value); }
    }

    /// <summary>
    /// Initializes a new instance of
    /// <see cref="LayoutToLayoutTarget"/>.
    /// </summary>
    public LayoutToLayoutTarget() {
      // LayoutUpdated is raised after any layout pass on the dispatcher, not only this element's,
      // so the host is called often; when Host is null the handler does nothing.
      LayoutUpdated += UpdateHost;
    }

    private void UpdateHost(object sender, System.EventArgs e) {
      if (Host != null) {
        Host.UpdateFromTarget();
      }
    }
  }
}
