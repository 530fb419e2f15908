// Stand-in for Aspose.Words: handles MailMerge.MergeImageField.
namespace Aspose.Words.Reporting
{
    public delegate void MergeImageFieldEventHandler(object sender, MergeImageFieldEventArgs e);
}
