// Stand-in for Aspose.Slides (old API): the pictures a presentation holds for its picture frames.
using System.Collections.Generic;

namespace Aspose.Slides
{
    public class Pictures
    {
        private readonly List<Picture> pictures = new List<Picture>();

        internal Pictures()
        {
        }

        /// <summary>Adds the picture and returns its id (1 for the first).</summary>
        public int Add(Picture picture)
        {
            pictures.Add(picture);
            return pictures.Count;
        }

        internal Picture this[int id] => pictures[id - 1];
    }
}
