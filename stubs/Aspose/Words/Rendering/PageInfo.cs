// Stand-in for Aspose.Words: the size of one laid-out page of a document.
using System.Drawing;

namespace Aspose.Words.Rendering
{
    public class PageInfo
    {
        internal PageInfo(SizeF sizeInPoints)
        {
            SizeInPoints = sizeInPoints;
        }

        public SizeF SizeInPoints { get; }
    }
}
