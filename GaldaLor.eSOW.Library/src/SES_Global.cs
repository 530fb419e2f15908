/*
 * Keeps the validation rows (Project.Error) of each project window, so that Common's validation
 * helpers and the error indicator of a window read and write that window's rows.
 */
using System.Collections.Generic;
using System.Windows.Forms;

namespace GaldaLor.eSOW.Library
{
    public class SES_Global
    {
        private readonly Dictionary<Control, Project> projects = new Dictionary<Control, Project>();

        public SES_Global(Control main_form)
        {
            ProjectInfo(main_form);
        }

        /// <summary>
        /// The validation rows of main_form, created on first use.
        /// </summary>
        public Project.ErrorDataTable ProjectInfo(Control main_form)
        {
            if (main_form == null)
            {
                return null;
            }
            Project project;
            if (!projects.TryGetValue(main_form, out project))
            {
                project = new Project();
                projects.Add(main_form, project);
            }
            return project.Error;
        }
    }
}
