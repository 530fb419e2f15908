// Stand-in for the DockPanelSuite.ThemeVS2005 package (not served): a plain theme giving DockPanelSuite 3.x
// the tab strips, pane captions and auto-hide parts it needs before a DockPanel can show any content.
// Drag-and-drop docking is off under Mono (DockPanel.AllowEndUserDocking), so the library's fallback
// indicators are kept.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace WeifenLuo.WinFormsUI.Docking
{
    public class VS2005Theme : ThemeBase
    {
        public VS2005Theme()
        {
            // The library's own fallback factories: splitters, dock windows, drag indicators and outline.
            using (var probe = new DockPanel())
            {
                var d = probe.Theme.Extender;
                Extender.WindowSplitterControlFactory = d.WindowSplitterControlFactory;
                Extender.DockWindowFactory = d.DockWindowFactory;
                Extender.DockPaneSplitterControlFactory = d.DockPaneSplitterControlFactory;
                Extender.DockIndicatorFactory = d.DockIndicatorFactory;
                Extender.DockOutlineFactory = d.DockOutlineFactory;
                Extender.PaneIndicatorFactory = d.PaneIndicatorFactory;
                Extender.PanelIndicatorFactory = d.PanelIndicatorFactory;
            }
            var factory = new Factory();
            Extender.AutoHideStripFactory = factory;
            Extender.AutoHideWindowFactory = factory;
            Extender.DockPaneStripFactory = factory;
            Extender.DockPaneCaptionFactory = factory;
            Measures.SplitterSize = Measures.AutoHideSplitterSize = 4;
        }

        private class Factory : DockPanelExtender.IAutoHideStripFactory, DockPanelExtender.IAutoHideWindowFactory,
            DockPanelExtender.IDockPaneStripFactory, DockPanelExtender.IDockPaneCaptionFactory
        {
            public AutoHideStripBase CreateAutoHideStrip(DockPanel panel) => new AutoHideStrip(panel);
            public DockPanel.AutoHideWindowControl CreateAutoHideWindow(DockPanel panel) => new AutoHideWindow(panel);
            public DockPaneStripBase CreateDockPaneStrip(DockPane pane) => new Strip(pane);
            public DockPaneCaptionBase CreateDockPaneCaption(DockPane pane) => new Caption(pane);
        }

        private static readonly Color ActiveColor = Color.FromArgb(214, 232, 255);

        /// <summary>Tabs side by side; documents get a close box at the right end.</summary>
        private class Strip : DockPaneStripBase
        {
            public Strip(DockPane pane) : base(pane)
            {
                SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            }

            private bool IsDocument => Appearance == DockPane.AppearanceStyle.Document;
            private Rectangle CloseBox => new Rectangle(Width - 18, 3, 14, Height - 6);

            protected override int MeasureHeight() => IsDocument || Tabs.Count > 1 ? Font.Height + 10 : 0;

            /// <summary>
            /// Tabs never scroll here, so a tab past the right end of the strip stays cut off, and
            /// there is no button listing the open documents; the library's VS2005 strip shifts its
            /// document tabs to bring the asked-for tab into view.
            /// </summary>
            protected override void EnsureTabVisible(IDockContent content) { }

            protected override Rectangle GetTabBounds(Tab tab)
            {
                int x = 2;
                for (int i = 0; i < Tabs.Count; i++)
                {
                    var h = Tabs[i].Content.DockHandler;
                    int w = TextRenderer.MeasureText(h.TabText ?? "", Font).Width + 12 + (IsDocument && DockPane.DockPanel.ShowDocumentIcon && h.Icon != null ? 18 : 0);
                    if (Tabs[i] == tab) return new Rectangle(x, 2, w, Height - 2);
                    x += w + 1;
                }
                return Rectangle.Empty;
            }

            protected override int HitTest(Point point)
            {
                for (int i = 0; i < Tabs.Count; i++)
                    if (GetTabBounds(Tabs[i]).Contains(point)) return i;
                return -1;
            }

            public override GraphicsPath GetOutline(int index)
            {
                var path = new GraphicsPath();
                path.AddRectangle(RectangleToScreen(GetTabBounds(Tabs[index])));
                path.AddRectangle(DockPane.RectangleToScreen(DockPane.DisplayingRectangle));
                return path;
            }

            protected override void OnRefreshChanges() => Invalidate();

            protected override void OnMouseDown(MouseEventArgs e)
            {
                if (IsDocument && e.Button == MouseButtons.Left && CloseBox.Contains(e.Location) && DockPane.ActiveContent != null)
                    DockPane.CloseActiveContent();
                else
                    base.OnMouseDown(e);
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                e.Graphics.Clear(SystemColors.Control);
                for (int i = 0; i < Tabs.Count; i++)
                {
                    var h = Tabs[i].Content.DockHandler;
                    var r = GetTabBounds(Tabs[i]);
                    bool active = Tabs[i].Content == DockPane.ActiveContent;
                    using (var b = new SolidBrush(active ? ActiveColor : SystemColors.ControlLight)) e.Graphics.FillRectangle(b, r);
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                    var tr = r;
                    if (IsDocument && DockPane.DockPanel.ShowDocumentIcon && h.Icon != null)
                    {
                        e.Graphics.DrawIcon(h.Icon, new Rectangle(r.X + 3, r.Y + (r.Height - 16) / 2, 16, 16));
                        tr = new Rectangle(r.X + 18, r.Y, r.Width - 18, r.Height);
                    }
                    TextRenderer.DrawText(e.Graphics, h.TabText, Font, tr, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                }
                if (IsDocument && Tabs.Count > 0)
                    TextRenderer.DrawText(e.Graphics, "×", Font, CloseBox, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        /// <summary>
        /// Tabs of auto-hidden windows along the panel's edges. The strip spans the whole panel, so
        /// it keeps itself behind the dock windows (X11 child windows ignore Control.Region).
        /// </summary>
        private class AutoHideStrip : AutoHideStripBase
        {
            private static readonly DockState[] States = { DockState.DockTopAutoHide, DockState.DockBottomAutoHide, DockState.DockLeftAutoHide, DockState.DockRightAutoHide };

            public AutoHideStrip(DockPanel panel) : base(panel)
            {
                SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            }

            protected override int MeasureHeight() => Font.Height + 8;

            protected override void OnLayout(LayoutEventArgs levent)
            {
                base.OnLayout(levent);
                if (Parent != null && Parent.Controls.GetChildIndex(this) != Parent.Controls.Count - 1) SendToBack();
            }

            private static bool Vertical(DockState s) => s == DockState.DockLeftAutoHide || s == DockState.DockRightAutoHide;

            private System.Collections.Generic.IEnumerable<(Tab tab, Rectangle r)> Layout()
            {
                foreach (var state in States)
                {
                    var strip = GetTabStripRectangle(state);
                    int pos = Vertical(state) ? strip.Top : strip.Left;
                    var panes = GetPanes(state);
                    for (int p = 0; p < panes.Count; p++)
                        for (int t = 0; t < panes[p].AutoHideTabs.Count; t++)
                        {
                            var tab = panes[p].AutoHideTabs[t];
                            int len = TextRenderer.MeasureText(tab.Content.DockHandler.TabText ?? "", Font).Width + 12;
                            yield return (tab, Vertical(state) ? new Rectangle(strip.Left, pos, strip.Width, len) : new Rectangle(pos, strip.Top, len, strip.Height));
                            pos += len + 2;
                        }
                }
            }

            protected override Rectangle GetTabBounds(Tab tab)
            {
                foreach (var (t, r) in Layout()) if (t == tab) return r;
                return Rectangle.Empty;
            }

            protected override IDockContent HitTest(Point point)
            {
                foreach (var (t, r) in Layout()) if (r.Contains(point)) return t.Content;
                return null;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                e.Graphics.Clear(SystemColors.Control);
                foreach (var (t, r) in Layout())
                {
                    e.Graphics.FillRectangle(SystemBrushes.ControlLight, r);
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                    var state = e.Graphics.Save();
                    var size = e.Graphics.MeasureString(t.Content.DockHandler.TabText, Font);
                    float along = r.Height > r.Width ? r.Height : r.Width, across = r.Height > r.Width ? r.Width : r.Height;
                    e.Graphics.TranslateTransform(r.X, r.Y);
                    if (r.Height > r.Width && r.X < Width / 2)
                    {
                        // Vertical tabs turn the text towards the panel's edge: libgdiplus drops
                        // turned text whose unturned extent leaves the control.
                        e.Graphics.TranslateTransform(0, r.Height);
                        e.Graphics.RotateTransform(-90);
                    }
                    else if (r.Height > r.Width)
                    {
                        e.Graphics.TranslateTransform(r.Width, 0);
                        e.Graphics.RotateTransform(90);
                    }
                    e.Graphics.DrawString(t.Content.DockHandler.TabText, Font, SystemBrushes.ControlText, (along - size.Width) / 2, (across - size.Height) / 2);
                    e.Graphics.Restore(state);
                }
            }
        }

        /// <summary>The window an auto-hidden pane slides out in, with its splitter on the inner side.</summary>
        private class AutoHideWindow : DockPanel.AutoHideWindowControl
        {
            public AutoHideWindow(DockPanel panel) : base(panel) { }

            protected override void OnLayout(LayoutEventArgs levent)
            {
                switch (DockState)
                {
                    case DockState.DockLeftAutoHide: m_splitter.Dock = DockStyle.Right; break;
                    case DockState.DockRightAutoHide: m_splitter.Dock = DockStyle.Left; break;
                    case DockState.DockTopAutoHide: m_splitter.Dock = DockStyle.Bottom; break;
                    case DockState.DockBottomAutoHide: m_splitter.Dock = DockStyle.Top; break;
                }
                var shown = DisplayingRectangle;
                foreach (Control c in Controls)
                    if (c is DockPane pane)
                        pane.Bounds = pane == ActivePane ? shown : new Rectangle(-shown.Width, shown.Y, shown.Width, shown.Height);
                base.OnLayout(levent);
            }
        }

        /// <summary>Title bar of a tool window with a close box.</summary>
        private class Caption : DockPaneCaptionBase
        {
            public Caption(DockPane pane) : base(pane)
            {
                SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            }

            /// <summary>
            /// The caption has only this close box: there is no pin button to switch the pane to
            /// auto-hide and no options button, both of which the library's VS2005 caption shows
            /// next to its close button.
            /// </summary>
            private Rectangle CloseBox => new Rectangle(Width - 18, 2, 16, Height - 4);

            protected override int MeasureHeight() => Font.Height + 8;

            protected override void OnRefreshChanges() => Invalidate();

            protected override void OnMouseDown(MouseEventArgs e)
            {
                if (e.Button == MouseButtons.Left && CloseBox.Contains(e.Location) && DockPane.ActiveContent != null)
                    DockPane.CloseActiveContent();
                else
                    base.OnMouseDown(e);
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                bool active = DockPane.IsActivated;
                using (var b = new SolidBrush(active ? SystemColors.ActiveCaption : SystemColors.InactiveCaption)) e.Graphics.FillRectangle(b, ClientRectangle);
                var color = active ? SystemColors.ActiveCaptionText : SystemColors.InactiveCaptionText;
                TextRenderer.DrawText(e.Graphics, DockPane.CaptionText, Font, new Rectangle(4, 0, Width - 24, Height), color, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                TextRenderer.DrawText(e.Graphics, "×", Font, CloseBox, color, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }
    }
}
