// Stand-in for the ICreate.Controls library: a bar of image buttons; each ButtonBarButton raises Click, a ButtonBarSeparator leaves a gap.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ICreate.Controls.Bars
{
    public class ButtonBar : FlowLayoutPanel, ISupportInitialize
    {
        public ButtonBar()
        {
            WrapContents = false;
        }

        public Color ActiveBackColor { get; set; }
        public Color HotBackColor { get; set; }
        public Color CheckedForeColor { get; set; }
        public bool Animate { get; set; }
        public ButtonBarPosition ButtonBarPosition { get; set; }
        public Position MenuPosition { get; set; }
        public int NumberOfDesignTimeItems { get; set; }
        public ButtonBarStyle Style { get; set; }

        internal void Place(Control control, int index)
        {
            Controls.Add(control);
            Controls.SetChildIndex(control, Math.Min(Math.Max(index, 0), Controls.Count - 1));
            control.Height = Math.Max(control.Height, ClientSize.Height - control.Margin.Vertical);
            if (!(control is Button button)) return;
            if (!HotBackColor.IsEmpty) button.FlatAppearance.MouseOverBackColor = HotBackColor;
            if (!ActiveBackColor.IsEmpty) button.FlatAppearance.MouseDownBackColor = ActiveBackColor;
        }

        /// <summary>The buttons keep the bar's height when the bar is sized by its container.</summary>
        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            foreach (Control control in Controls)
                control.Height = ClientSize.Height - control.Margin.Vertical;
        }

        public void BeginInit() { }

        public void EndInit() { }
    }

    /// <summary>One button of a ButtonBar; setting Parent puts it on the bar at Index.</summary>
    [DesignTimeVisible(false)]
    public class ButtonBarButton : Component
    {
        private readonly Button button = new Button
        {
            AutoSize = true,
            FlatStyle = FlatStyle.Flat,
            TextImageRelation = TextImageRelation.ImageBeforeText,
            UseVisualStyleBackColor = false,
        };
        private ButtonBar parent;

        public ButtonBarButton()
        {
            button.FlatAppearance.BorderSize = 0;
            button.Click += (s, e) => Click?.Invoke(this, e);
        }

        public event EventHandler Click;

        public string Name { get; set; }
        public object Tag { get; set; }
        public string MenuText { get; set; }
        public int Index { get; set; }

        public string Text { get => button.Text; set => button.Text = value; }
        public Image Image { get => button.Image; set => button.Image = value; }
        public bool Enabled { get => button.Enabled; set => button.Enabled = value; }
        public bool Visible { get => button.Visible; set => button.Visible = value; }

        public ButtonBar Parent
        {
            get => parent;
            set
            {
                parent?.Controls.Remove(button);
                parent = value;
                parent?.Place(button, Index);
            }
        }
    }
}
