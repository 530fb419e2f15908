// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the rows a grouping grid shows, in order.
using System.Collections.Generic;
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridDisplayElements
    {
        private readonly List<Element> elements;

        internal GridDisplayElements(List<Element> elements)
        {
            this.elements = elements;
        }

        public int Count => elements.Count;

        public Element this[int index] => elements[index];

        /// <summary>The index of an element; a record is found by the data row it shows.</summary>
        public int IndexOf(Element element)
        {
            Record record = element as Record;
            return record == null ? elements.IndexOf(element) : elements.FindIndex(e => e is Record r && r.Row == record.Row);
        }
    }
}
