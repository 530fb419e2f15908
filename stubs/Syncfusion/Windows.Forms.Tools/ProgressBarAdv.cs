// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): ProgressBarAdv on a ProgressBar.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public enum ProgressBarStyles { WaitingGradient }

    /// <summary>
    /// With WaitingGradientEnabled the bar fills and restarts, one step every WaitingGradientInterval ms
    /// (Mono draws no ProgressBarStyle.Marquee).
    /// </summary>
    public class ProgressBarAdv : ProgressBar, ISupportInitialize
    {
        private readonly Timer timer = new Timer();

        public ProgressBarAdv()
        {
            timer.Tick += (s, e) => Value = Value >= Maximum ? Minimum : Math.Min(Maximum, Value + 2);
        }

        /// <summary>
        /// These style, color, segment and text settings are only stored in this stub, which draws
        /// a plain ProgressBar, unlike Syncfusion's ProgressBarAdv, which paints the bar with them.
        /// </summary>
        public ProgressBarStyles ProgressStyle { get; set; }
        public Color BackGradientStartColor { get; set; }
        public Color BackGradientEndColor { get; set; }
        public Color[] BackMultipleColors { get; set; }
        public bool BackSegments { get; set; }
        public Color BackTubeStartColor { get; set; }
        public Color BackTubeEndColor { get; set; }
        public Color BorderColor { get; set; }
        public bool CustomWaitingRender { get; set; }
        public Color FontColor { get; set; }
        public Image ForegroundImage { get; set; }
        public Color GradientStartColor { get; set; }
        public Color GradientEndColor { get; set; }
        public Color[] MultipleColors { get; set; }
        public int SegmentWidth { get; set; }
        public bool TextVisible { get; set; }
        public ProgressBarTextStyles TextStyle { get; set; }
        public bool ThemesEnabled { get; set; }
        public Color TubeStartColor { get; set; }
        public Color TubeEndColor { get; set; }
        public int WaitingGradientWidth { get; set; }
        public Border3DStyle Border3DStyle { get; set; }
        public bool ForeSegments { get; set; }
        public bool TextShadow { get; set; }

        /// <summary>Raised after each change of Value (the stand-in draws no text, so a handler's Text is not shown).</summary>
        public event ProgressBarValueChangedEventHandler ValueChanged;

        public new int Value
        {
            get => base.Value;
            set
            {
                base.Value = Math.Max(Minimum, Math.Min(Maximum, value));
                ValueChanged?.Invoke(this, new ProgressBarValueChangedEventArgs());
            }
        }

        public bool WaitingGradientEnabled
        {
            get => timer.Enabled;
            set => timer.Enabled = value;
        }

        public int WaitingGradientInterval
        {
            get => timer.Interval;
            set => timer.Interval = Math.Max(1, value);
        }

        public void BeginInit() { }

        public void EndInit() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) timer.Dispose();
            base.Dispose(disposing);
        }
    }
}
