// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TabControlAdv on a TabControl.
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TabControlAdv : TabControl, ISupportInitialize
    {
        public System.Drawing.Font ActiveTabFont { get; set; }
        public System.Drawing.Color TabPanelBackColor { get; set; }

        /// <summary>The renderer type of the tabs; the system's tabs are drawn whatever it is.</summary>
        public System.Type TabStyle { get; set; }

        /// <summary>A page added with TabVisible off leaves at once.</summary>
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is TabPageAdv page && !page.TabVisible) page.Hide(this);
        }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
