// Stand-in for Visio's Characters: a range [Begin, End) of a shape's text.
namespace Microsoft.Office.Interop.Visio
{
    public class Characters
    {
        readonly Shape shape;

        internal Characters(Shape shape) { this.shape = shape; End = shape.Text.Length; }

        public int Begin { get; set; }
        public int End { get; set; }
        public int CharCount { get { return shape.Text.Length; } }

        /// <summary>Replaces the range with the text.</summary>
        public string Text
        {
            get { return shape.Text.Substring(Begin, End - Begin); }
            set { Replace(value); }
        }

        /// <summary>Puts in the range a field showing a cell's value ("Prop.NetworkName").</summary>
        public void AddCustomFieldU(string formula, short format)
        {
            Replace(shape.Cells(formula + ".Value").ResultStr(""));
        }

        void Replace(string text)
        {
            string current = shape.Text;
            int begin = System.Math.Min(Begin, current.Length), end = System.Math.Min(System.Math.Max(End, begin), current.Length);
            shape.Text = current.Substring(0, begin) + text + current.Substring(end);
            End = begin + text.Length;
        }
    }
}
