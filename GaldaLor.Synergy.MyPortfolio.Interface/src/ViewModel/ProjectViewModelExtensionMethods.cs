/*
 * Copies the edited details of a project onto the existing view model. Attachments stored in the
 * folder named after the old project name get their paths re-pointed to a sibling folder named
 * after the new name. Only the FilePath strings change; nothing on disk is touched here.
 */
using System.IO;
using System.Linq;
using GaldaLor.Synergy.MyPortfolio.Model;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public static class ProjectViewModelExtensionMethods
    {
        public static void Update(this ProjectViewModel oldProjectViewModel, ProjectViewModel newProjectViewModel, string myPortfolioAttachmentsFolderPath)
        {             
            // Captured before Name is overwritten, because the old folder path is built from it.
            string oldName = oldProjectViewModel.Name;
            oldProjectViewModel.Name= newProjectViewModel.Name;
            oldProjectViewModel.BusinessName = newProjectViewModel.BusinessName;
            oldProjectViewModel.Project.Customer = newProjectViewModel.Project.Customer;
            oldProjectViewModel.Project.SalesOrderNumber = newProjectViewModel.Project.SalesOrderNumber;
            oldProjectViewModel.Project.OpportunityID = newProjectViewModel.Project.OpportunityID;
            oldProjectViewModel.Project.ImplementationDate = newProjectViewModel.Project.ImplementationDate;
            oldProjectViewModel.Project.GoLiveDate = newProjectViewModel.Project.GoLiveDate;
            oldProjectViewModel.Project.PSAProjectNumber = newProjectViewModel.Project.PSAProjectNumber;
            oldProjectViewModel.Project.Notes = newProjectViewModel.Project.Notes;          
            string defaultDirectoryPath = Path.Combine(myPortfolioAttachmentsFolderPath, oldName);
            // ToList takes a snapshot, and each attachment's FilePath is changed in place.
            oldProjectViewModel.Project.Attachments.ToList().ForEach(attachment =>
            {
                string fileName = Path.GetFileName(attachment.FilePath);
                string directoryName = Path.GetDirectoryName(attachment.FilePath);
                // Parent of the attachment's folder. For "C:\Att\Alpha\a.pdf" this is "C:\Att".
                string attachmentsDirectory = directoryName.Substring(0, directoryName.LastIndexOf(Path.DirectorySeparatorChar));
                // Exact string match, so attachments kept outside the old project folder keep
                // their paths. With folder "C:\Att", old name "Alpha" and new name "Beta",
                // "C:\Att\Alpha\a.pdf" becomes "C:\Att\Beta\a.pdf".
                if (defaultDirectoryPath.Equals(directoryName))
                {
                    string updatedFilePath = Path.Combine(attachmentsDirectory, newProjectViewModel.Name, fileName);
                    attachment.FilePath = updatedFilePath;
                }                                          
            });
        }
    }
}
