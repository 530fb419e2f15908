// Stand-in for the ICreate.Controls library: a flat, link-like button showing an image and text.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ICreate.Controls.Bars
{
    /// <summary>
    /// A flat, borderless Button with a hand cursor and its image left of the text; the other
    /// properties are only stored.
    /// </summary>
    public class CommandLink : Button, ISupportInitialize
    {
        public CommandLink()
        {
            FlatStyle = FlatStyle.Flat;
            FlatAppearance.BorderSize = 0;
            FlatAppearance.MouseOverBackColor = Color.FromArgb(214, 232, 255);
            BackColor = Color.Transparent;
            UseVisualStyleBackColor = false;
            Cursor = Cursors.Hand;
            ImageAlign = ContentAlignment.MiddleLeft;
            TextImageRelation = TextImageRelation.ImageBeforeText;
        }

        public bool Animate { get; set; }
        public bool AutomaticSize { get; set; } = true;
        public bool AutomaticHeight { get; set; } = true;
        public Justification TextJustification { get; set; }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
