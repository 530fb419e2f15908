// Stand-in for Aspose.Cells.Comment: a cell comment, its text and the font of its text.
using NPOI.SS.UserModel;

namespace Aspose.Cells
{
    public class Comment
    {
        readonly IComment comment;
        readonly IWorkbook book;
        string note;

        internal Comment(IComment comment, IWorkbook book)
        {
            this.comment = comment;
            this.book = book;
            note = comment.String == null ? string.Empty : comment.String.String;
            // Font starts fresh, not read from the comment's existing text as in Aspose.
            Font = new Font { Changed = Write };
        }

        public string Note { get { return note; } set { note = value ?? string.Empty; Write(); } }

        public Font Font { get; private set; }

        void Write()
        {
            IRichTextString text = book.GetCreationHelper().CreateRichTextString(note);
            if (note.Length > 0) text.ApplyFont(Font.ToFont(book));
            comment.String = text;
        }
    }
}
