/*
 * The scope summary: a column chart of the hours (total) of the project's subtasks, one column
 * per task group and one series per resource type.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Chart;

namespace GaldaLor.eSOW.UserControls
{
    /// <summary>
    /// Draws the scope's subtask hours as a column chart. Each resource type becomes one series,
    /// and each task group becomes one category within that series.
    /// </summary>
    public class SubTaskGraph : UserControl
    {
        private ManagerClass manager;
        private readonly ChartControl chartSubTasks = new ChartControl { Dock = DockStyle.Fill, Name = "chartSubTasks", Title = "Level of effort (hours) by task group" };
        private readonly Common oCommon = new Common();

        public SubTaskGraph(ManagerClass manager)
        {
            this.manager = manager;
            // The chart starts out empty; nothing is plotted until LoadSubTaskGraphData is called.
            Controls.Add(chartSubTasks);
        }

        public ProjectScopeManager Project_Scope_Manager { get; set; }

        public void LoadSubTaskGraphData(ManagerClass manager)
        {
            this.manager = manager;
            // Storing the scope manager here means later parameterless reloads use this scope
            // instead of falling back to the manager's current one.
            Project_Scope_Manager = manager.Project_Scope_Manager;
            LoadSubTaskGraphData();
        }

        /// <summary>
        /// Charts the scope's subtasks again.
        /// </summary>
        public void LoadSubTaskGraphData()
        {
            try
            {
                // Clearing first stops a reload from stacking a second copy of every series on the
                // chart.
                chartSubTasks.Series.Clear();
                ProjectScopeManager scope = Project_Scope_Manager ?? manager.Project_Scope_Manager;
                // Deleted rows are filtered out before any field is read, because reading a column
                // of a deleted DataRow throws. Rows with no total are also skipped. Rows with no
                // resource type are grouped under the empty key.
                foreach (IGrouping<string, wbs.subtaskRow> resource in scope.ScopeSubTaskDT.Rows.Cast<wbs.subtaskRow>()
                    .Where(r => r.RowState != DataRowState.Deleted && !r.IstotalNull())
                    .GroupBy(r => r.Isresource_typeNull() ? "" : scope.ResourceNameByID(r.resource_type)))
                {
                    // The empty resource key becomes a series titled "Hours".
                    ChartSeries series = new ChartSeries(resource.Key == "" ? "Hours" : resource.Key, ChartSeriesType.Column);
                    foreach (IGrouping<string, wbs.subtaskRow> group in resource.GroupBy(r => r.IsgroupNull() ? "" : r.group))
                    {
                        // Example: two Engineer rows in group Design with totals 10 and 5 give one
                        // point, Design = 15, in the Engineer series.
                        series.Points.Add(new ChartPoint(group.Key, group.Sum(r => r.total)));
                    }
                    chartSubTasks.Series.Add(series);
                }
                chartSubTasks.Invalidate();
            }
            catch (Exception ex)
            {
                // Any failure, such as a null scope, is logged, and the chart may be left holding
                // only the series added so far.
                oCommon.WriteExceptionLog(ex, false);
            }
        }
    }
}
