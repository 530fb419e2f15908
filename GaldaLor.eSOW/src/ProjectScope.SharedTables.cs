/*
 * Declares static state shared by every instance of this partial control: tables of selected and
 * ad hoc subtasks and deliverables.
 */
using System.Drawing;
using System.Text;
using System.Windows.Forms;

using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using static GaldaLor.eSOW.Schema.wbs;

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : UserControl
    {
        #region private fields
        private static Icon defaultIcon = null;
        private static StringBuilder sbInputData = new StringBuilder();
        #endregion

        #region public fields
        /// <summary>
        /// Being static, these tables persist across control instances, so selections stay visible
        /// to other classes.
        /// </summary>
        public static deliverableDataTable selectedDeliverables = new deliverableDataTable();
        public static deliverableDataTable adhoc_deliverable = new deliverableDataTable();
        /// <summary>
        /// Unlike the tables above, this and adhoc_subtask start null and need assigning before
        /// use.
        /// </summary>
        public static deliverableDataTable projectDeliverable = null;
        public static subtaskDataTable adhoc_subtask = null;
        #endregion
    }
}
