/*
 * Builds and keeps in step the two check-box trees of the scope screen, one for the work breakdown
 * (category, service, task, sub-task) and one for deliverables, and rebinds the scope grids and
 * totals whenever a node is ticked. Each tree is rebuilt from the manager's data sets, and every
 * node gets a TreviewAttributes tag holding the row id and item source. The same tag drives the
 * initial check state (RetainNodeState), the check handlers and the cross-tree selection. A check
 * handler passes the tag to the scope manager, rebinds the grids, then copies the check onto the
 * matching node in the other tree using comma-separated index paths. Before nodes are checked from
 * code, the check handlers are detached and then reattached, so a programmatic check does not
 * re-enter them.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Windows.Forms.Grid;
using System.Drawing;
using Syncfusion.Grouping;
using System.Data;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library;
using Enumerations = GaldaLor.eSOW.Library.Enumerations;
using System.Linq;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Manager;

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : UserControl
    {
        #region " Public Methods "

        /// Filling the tree view nodes & its attributes are there is some default scope template assigned to the opened project.
        /// additionally grids is filled with task & sub-task 
        private void PopulateTasksTreeView()
        {
            // The AfterInteractiveChecks handler is removed here and re-added in the finally
            // block, so it is reattached even when the build throws. Nodes checked by
            // RetainNodeState while the tree is rebuilt therefore never reach the scope manager.
            // Removing a handler that is not attached does nothing, and a new delegate for the
            // same method compares equal, so the -= here and the += later leave exactly one
            // subscription.
            try
            {
                //Remove event for performance tuning
                treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);

                //Clear pre rendered nodes
                treeViewWbs.Nodes.Clear();

                //Trim user entered text to be searched
                txtSearch.Text = txtSearch.Text.Trim();

                //Search text for subtask node
                string SubTaskNodeText = "";

                //search text for taskNode
                string TaskNodeText = "";

                //search text for service node
                string ServiceNodeText = string.Empty;

                //search text for category node
                string CategoryNodeText = string.Empty;

                //assign proper search strings
                if (txtSearch.Text.IndexOf("Search", StringComparison.CurrentCultureIgnoreCase) == -1)
                {
                    // When the box still holds its caption text, all four search strings stay
                    // empty, and an empty search string makes every level count as a match, so the
                    // whole tree is built.
                    SubTaskNodeText = txtSearch.Text;
                    TaskNodeText = txtSearch.Text;
                    ServiceNodeText = txtSearch.Text;
                    CategoryNodeText = txtSearch.Text;
                }

                //flag to determine if end nodes in search are found
                bool isTaskNodeTextFound = false;

                //flag to determine if category node text is matching the search
                //in this case complete sub tree of this node will be populate in the treeview
                bool isCategoryNodeTextFound = false;

                //flag to determine if service node text is matching the search
                //in this case complete sub tree of this node will be populate in the treeview
                bool isServiceNodeTextFound = false;

                //if it matches to task node search
                bool isTaskNodeTextFoundForAdminTask = false;

                //fetch all categories based on scope template
                foreach (wbs.categoryRow CategoryRow in (wbs.categoryRow[])_managerClass.Wbs_Manager.WBSDS.category.Select(""))
                {
                    //create the treenode category & set the node attributes
                    TreeNodeAdv CategoryNode = new TreeNodeAdv(CategoryRow.name);

                    // The tag has to be set before the search test, because AddWBSComponent also
                    // gives the node its check state from the current scope.
                    AddWBSComponent(CategoryNode, CategoryRow.id,Enumerations.ScopeItemSource.Category);

                    // A level matches on an empty search, on a case-insensitive substring of the
                    // name, or when StringContenAnySearchText accepts it. For example, "plan"
                    // matches a category named "Test Planning".
                    isCategoryNodeTextFound = CategoryNodeText.ToString() == string.Empty ||
                                              CategoryRow.name.IndexOf(CategoryNodeText, StringComparison.CurrentCultureIgnoreCase) > -1 ||
                                              StringContenAnySearchText(CategoryRow.name ,CategoryNodeText);

                    isCategoryNodeTextFound = CategoryNodeText.ToString() == string.Empty ||
                                       CategoryRow.name.IndexOf(CategoryNodeText, StringComparison.CurrentCultureIgnoreCase) > -1 ||
                                       StringContenAnySearchText(CategoryRow.name, CategoryNodeText); 


                    // Service, task and sub-task nodes are only attached to their parents when a
                    // visible sub-task is found beneath them. Branches with no matching leaf are
                    // built but never added to the tree.
                    foreach (wbs.serviceRow ServiceRow in CategoryRow.GetserviceRows())
                    {
                        //create the treenode service & set the node attributes
                        TreeNodeAdv ServiceNode = new TreeNodeAdv(ServiceRow.name);

                        AddWBSComponent(ServiceNode,ServiceRow.id,Enumerations.ScopeItemSource.Service);

                        //flag to keep track of search matching
                        isServiceNodeTextFound = 
                        ServiceNodeText.ToString() == string.Empty ||
                        ServiceRow.name.IndexOf(ServiceNodeText, StringComparison.CurrentCultureIgnoreCase) > -1 ||
                        StringContenAnySearchText(ServiceRow.name, ServiceNodeText);

                        // The service flag is worked out once per service. It stays the same for
                        // every task below it, so a matching service shows all of its sub-tasks.
                        foreach (wbs.taskRow TaskRow in ServiceRow.GettaskRows())
                        {
                            //create the treenode task & set the node attributes
                            TreeNodeAdv TaskNode = new TreeNodeAdv(TaskRow.name);
                            AddWBSComponent(TaskNode,TaskRow.id,Enumerations.ScopeItemSource.Task);

                            // The task flag is recomputed for each task, so a match on one task
                            // does not carry over to the next.
                            isTaskNodeTextFound = TaskNodeText.ToString() == string.Empty ||
                                                  TaskRow.name.IndexOf(TaskNodeText, StringComparison.CurrentCultureIgnoreCase) > -1 ||
                                                  StringContenAnySearchText(TaskRow.name, TaskNodeText);

                            // Sub-tasks are the only level that decides visibility. A sub-task is
                            // shown if its own name or any ancestor name matches the search.
                            foreach (wbs.subtaskRow SubTaskRow in TaskRow.GetsubtaskRows())
                            {

                                // Ad-hoc category rows are shown under the separate ad-hoc parent
                                // node. Zero-level ad-hoc rows come from AdHocSubTaskDT below.
                                // Skipping both here keeps either kind from being listed twice.
                                if(SubTaskRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdHocCategory)
                                    || SubTaskRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdminTaskAdHocSubTask))
                                {
                                    continue;
                                }
                                //this condition is serving the purpose that if any node above meets the criteria
                                //all child need to be populated
                                if (isTaskNodeTextFound)
                                {
                                    isTaskNodeTextFound = true;
                                }
                                else if (isCategoryNodeTextFound)
                                {
                                    isCategoryNodeTextFound = true;
                                }
                                else if (isServiceNodeTextFound)
                                {
                                    isServiceNodeTextFound = true;
                                }
                                else
                                {
                                    // This sub-task's own name is tested only when none of its
                                    // ancestors matched. When an ancestor did match, the combined
                                    // test below is already true.
                                    isTaskNodeTextFoundForAdminTask =  SubTaskNodeText.ToString() == string.Empty ||
                                        SubTaskRow.name.IndexOf(SubTaskNodeText, StringComparison.CurrentCultureIgnoreCase) > -1 ||
                                        StringContenAnySearchText(SubTaskRow.name, SubTaskNodeText);                                
                                }

                                // Example: with search "audit", a sub-task named "Audit log" under
                                // an unmatched task is shown, and its task, service and category
                                // are attached so that its path appears.
                                if (isTaskNodeTextFound || isTaskNodeTextFoundForAdminTask || isCategoryNodeTextFound || isServiceNodeTextFound)
                                {
                                    //create the treenode subtask & set the node attributes
                                    TreeNodeAdv SubTaskNode = new TreeNodeAdv(SubTaskRow.name);

                                    // A zero-level admin sub-task is tagged as AdminTask rather
                                    // than SubTask. The check handler and RetainNodeState branch
                                    // on this source.
                                    if (SubTaskRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdminTask)
                                        && SubTaskRow.isZeroLevel.Trim().ToLower() == STR_TRUE )
                                    {
                                        AddWBSComponent(SubTaskNode, SubTaskRow.id, Enumerations.ScopeItemSource.AdminTask);
                                    }
                                    else
                                    {
                                       AddWBSComponent(SubTaskNode, SubTaskRow.id, Enumerations.ScopeItemSource.SubTask);
                                    }

                                    // The sub-task is added first, and each ancestor is attached
                                    // only if it has no parent yet. The Parent == null tests stop
                                    // a task, service or category being added twice when it has
                                    // several visible sub-tasks. Once the category is in the tree,
                                    // every Index is final. ui_ref then stores the path as
                                    // "category,service,task,sub-task", for example "0,1,2,0".
                                    // ManageTreeViewSelection_Helper later follows this path to
                                    // find the node again.
                                    TaskNode.Nodes.Add(SubTaskNode);

                                    //this condition will check if the task node already contains the subtask
                                    //based on the showCategoryIndicator then only the cateogry node with its
                                    //sub-task is shown if service indicator is set to true then task level
                                    //also this condition will ensure that the subtask is added to show only once
                                    if (TaskNode.Parent == null)
                                    {
                                        // The task is attached to its service only at the first
                                        // visible sub-task, so tasks without visible children
                                        // never appear.
                                        ServiceNode.Nodes.Add(TaskNode);
                                    }

                                    if (ServiceNode.Parent == null)
                                    {
                                        CategoryNode.Nodes.Add(ServiceNode);
                                    }

                                    if (CategoryNode.Parent == null)
                                    {
                                        // The category joins the root collection at most once,
                                        // when its first visible descendant is found.
                                        treeViewWbs.Nodes.Add(CategoryNode);
                                    }

                                    //Update sub-task attributes
                                    SubTaskRow.ui_ref = CategoryNode.Index + "," + ServiceNode.Index + "," + TaskNode.Index + "," + SubTaskNode.Index;
                                }
                            }

                            //if search string is blank
                            //all the zero level adhoc subtask should be shown, used by ALL
                            if (TaskNodeText == string.Empty)
                            {
                                // With no search text, every zero-level ad-hoc row whose
                                // task_id_copy equals this task's id is appended under the task
                                // node, and the task chain is attached as for a regular sub-task.
                                wbs.subtaskDataTable SubTaskDT = _managerClass.Wbs_Manager.AdHocSubTaskDT;

                                foreach (wbs.subtaskRow adHocSubTaskRow in SubTaskDT)
                                {
                                    // The null checks come first so that reading task_id_copy or
                                    // isZeroLevel on a DBNull column does not throw the typed data
                                    // set's StrongTypingException.
                                    if (!adHocSubTaskRow.Istask_id_copyNull() &&
                                         adHocSubTaskRow.task_id_copy == TaskRow.id &&
                                       !adHocSubTaskRow.IsisZeroLevelNull() &&
                                        adHocSubTaskRow.isZeroLevel.Trim().ToLower() == STR_TRUE)
                                    {
                                        TreeNodeAdv adhocSubTaskNode = new TreeNodeAdv(adHocSubTaskRow.name);
                                        adhocSubTaskNode.Tag = TaskNode.Tag;
                                        
                                        AddWBSComponent(adhocSubTaskNode, adHocSubTaskRow.id, Enumerations.ScopeItemSource.AdminTaskAdHocSubTask);
                                        TaskNode.Nodes.Add(adhocSubTaskNode);
                                        if (TaskNode.Parent == null) ServiceNode.Nodes.Add(TaskNode);
                                        if (ServiceNode.Parent == null) CategoryNode.Nodes.Add(ServiceNode);
                                        if (CategoryNode.Parent == null) treeViewWbs.Nodes.Add(CategoryNode);
                                        adHocSubTaskRow.ui_ref = CategoryNode.Index + "," + ServiceNode.Index + "," + TaskNode.Index + "," + adhocSubTaskNode.Index;
                                    }
                                }
                            }
                            else
                            {
                                // When a search is active, zero-level ad-hoc rows must also
                                // contain the search text in their names. They then attach the
                                // task chain themselves, in the same way as regular sub-tasks.
                                wbs.subtaskDataTable SubTaskDT = _managerClass.Wbs_Manager.AdHocSubTaskDT;

                                foreach (wbs.subtaskRow adHocSubTaskRow in SubTaskDT)
                                {
                                    if (!adHocSubTaskRow.Istask_id_copyNull() &&
                                        adHocSubTaskRow.task_id_copy == TaskRow.id &&
                                       !adHocSubTaskRow.IsisZeroLevelNull() &&
                                        adHocSubTaskRow.isZeroLevel.Trim().ToLower() == STR_TRUE
                                        &&  adHocSubTaskRow.name.IndexOf(TaskNodeText, StringComparison.CurrentCultureIgnoreCase) > -1)
                                    {
                                        //create the treenode subtask & set the node attributes
                                        TreeNodeAdv adhocSubTaskNode = new TreeNodeAdv(adHocSubTaskRow.name);
                                        adhocSubTaskNode.Tag = TaskNode.Tag;
                                        AddWBSComponent(adhocSubTaskNode, adHocSubTaskRow.id, Enumerations.ScopeItemSource.AdminTaskAdHocSubTask);
                                        // In this branch ui_ref holds the same four-part
                                        // path as the one written above.
                                        TaskNode.Nodes.Add(adhocSubTaskNode);

                                        //this condition will check if the task node already contains the subtask
                                        //based on the showCategoryIndicator then only the cateogry node with its
                                        //sub-task is shown if service indicator is set to true then task level
                                        //also this condition will ensure that the subtask is added to show only once
                                        if (TaskNode.Parent == null)
                                        {
                                            ServiceNode.Nodes.Add(TaskNode);
                                        }

                                        if (ServiceNode.Parent == null)
                                        {
                                            CategoryNode.Nodes.Add(ServiceNode);
                                        }

                                        if (CategoryNode.Parent == null)
                                        {
                                            treeViewWbs.Nodes.Add(CategoryNode);
                                        }

                                        //Update sub-task attributes
                                        adHocSubTaskRow.ui_ref = CategoryNode.Index + "," + ServiceNode.Index + "," + TaskNode.Index + "," + adhocSubTaskNode.Index;
                                    }
                                }
                            }
                        }
                    }
                }
                //Populating adhoc category node as the last node of the tree.
                PopulateAdhockSubTaskTreeView();

                //this condition will ensure that the search results are not affected if node are
                //get agitate and collaps by the user
                if (CategoryNodeText.Length > 0)
                {
                    // When there is a search, the whole tree is expanded so that every match is
                    // visible. Otherwise the rebuilt tree starts collapsed.
                    treeViewWbs.ExpandAll();
                }
                else
                {
                    treeViewWbs.CollapseAll();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                //Add event for performance tuning
                treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
            }
        }

        /// <summary>
        /// Thei method will populate ad-hoc sub-task treenode.
        /// </summary>
        private void PopulateAdhockSubTaskTreeView()
        {
            // Rebuilds the ad-hoc folder as the last root of the WBS tree. It is called at the end
            // of PopulateTasksTreeView, after the category loop, so the folder always follows the
            // categories.
            try
            {
                string Criteria = "";
                // The caption check matches the one in PopulateTasksTreeView: caption text means
                // no name filter, and only the source condition is used.
                if (txtSearch.Text.IndexOf("Search", StringComparison.CurrentCultureIgnoreCase) == -1)
                {
                    // The name is filtered with a DataTable LIKE expression, and the user's text
                    // is escaped first. For example, "50% 'done'" becomes "name like '%50[%]
                    // ''done''%' and ".
                    Criteria = "name like '%" + EscapeLikeValue(txtSearch.Text) + "%' and ";
                }

                // The same AdHocParentNode object is reused on every rebuild. If it is still
                // attached it is detached first, so that adding it below does not place it twice.
                if (AdHocParentNode.Parent != null)
                {
                    AdHocParentNode.Remove();
                }

                TreviewAttributes attributes = new TreviewAttributes();
                // The parent folder has no data row, so its id is just a random non-negative
                // integer in string form.
                attributes.id = new System.Random().Next().ToString();
                attributes.ItemSource = Enumerations.ScopeItemSource.AdHocParentNode;

                AdHocParentNode.Tag = attributes;

                // The folder is appended after all category nodes, which makes it the last root.
                // Its Index is what the children's ui_ref records.
                treeViewWbs.Nodes.Add(AdHocParentNode);
                AdHocParentNode.Nodes.Clear();

                // Only rows whose source equals the AdHocCategory enum's integer value are
                // selected, together with the optional name filter. An example of a full
                // expression is "name like '%x%' and  source=<value>".
                string SubTaskCriteria = Criteria + " source=" +
                                      Convert.ToInt32(Enumerations.ScopeItemSource.AdHocCategory);

                // Select returns DataRow[]. The cast to the typed row array works because the
                // typed table creates subtaskRow instances.
                foreach (wbs.subtaskRow SubTaskRow in (wbs.subtaskRow[])_managerClass.Wbs_Manager.WBSDS.subtask.Select(SubTaskCriteria))
                {
                    // Zero-level rows are left out here, because PopulateTasksTreeView shows them
                    // under their own task. Rows whose isZeroLevel is null count as not
                    // zero-level.
                    if (SubTaskRow.IsisZeroLevelNull() || SubTaskRow.isZeroLevel.Trim().ToLower() != STR_TRUE)
                    {
                        attributes = new TreviewAttributes();
                        attributes.id = SubTaskRow.id.ToString();
                        attributes.ItemSource = Enumerations.ScopeItemSource.AdHocCategory;

                        subTaskNode = new TreeNodeAdv(SubTaskRow.name);
                        subTaskNode.Tag = attributes;
                        AdHocParentNode.Nodes.Add(subTaskNode);

                        AddWBSComponent(subTaskNode, SubTaskRow.id, Enumerations.ScopeItemSource.AdHocCategory);

                        // ui_ref for an ad-hoc row is the two-part path "folder index,child
                        // index", for example "4,0" when four categories come before the folder.
                        SubTaskRow.ui_ref = AdHocParentNode.Index + "," + subTaskNode.Index;
                    }
                }

                //If try to delete a task and that time adhoc subtask not deleted becuase it is zero level,
                //we should delete node here
                if (AdHocParentNode.Nodes.Count == 0)
                {
                    // If no row passed the filters, the folder is removed again, so an empty
                    // ad-hoc folder never shows.
                    AdHocParentNode.Remove();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Escapes a value used inside a LIKE filter expression.
        /// </summary>
        private static string EscapeLikeValue(string value)
        {
            // Escapes the user's text for use inside a quoted DataTable LIKE pattern. The builder
            // is sized to the input length, because most characters are copied unchanged.
            StringBuilder escaped = new StringBuilder(value.Length);
            foreach (char c in value)
            {
                // Inside a LIKE expression, * and % are wildcards, and [ ] are used for bracket
                // escaping, so each of these is wrapped in brackets to be read literally. For
                // example, "a*b" becomes "a[*]b".
                if (c == '*' || c == '%' || c == '[' || c == ']')
                    escaped.Append('[').Append(c).Append(']');
                else if (c == '\'')
                    escaped.Append("''");
                else
                    escaped.Append(c);
            }
            // A single quote is doubled so that it does not end the quoted literal. For example,
            // "O'Neil" becomes "O''Neil".
            return escaped.ToString();
        }

        #region"----------------To Add Component Level----------------------"

        //Puts the componenet id, level as node tag
        private void AddWBSComponent(TreeNodeAdv node, string componenetID, Enumerations.ScopeItemSource source)
        {
            try
            {
                // A new tag object is made for each node, so nodes never share tag state.
                TreviewAttributes Attributes = new TreviewAttributes();
                Attributes.ItemSource = source;
                Attributes.id = componenetID;

                // The tag must be set before RetainNodeState, which reads the item source and id
                // back from node.Tag.
                node.Tag = Attributes;
                RetainNodeState(node);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        private void PerformFinancialOperation()
        {
            // The owning MainForm is found by name through the parent chain. It receives the
            // effort text and the financial refresh.
            MainForm _mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");

            //Directly call TotalLOE method
            double TotalLOEUnits = getSubofLOE();

           
            // The unit is singular for totals up to 1 and plural above 1. For example, 0 gives "0
            // Hour", 1 gives "1 Hour" and 2.5 gives "2.5 Hours".
            if(TotalLOEUnits <= 1)
            _mainForm.TotalLOE = TotalLOEUnits.ToString() + " Hour";
            else
                _mainForm.TotalLOE = TotalLOEUnits.ToString() + " Hours"; 

            //Calculate the LabourCost here
            _managerClass.Financial_Manager.PopulateProjectLabourCost();

            _mainForm.RefreshFinancialData(false, true); //not to update the cost
        }

        /// <summary>
        /// Binds the scope sub-tasks to the grid.
        /// </summary>
        private void BindWbsGrid()
        {
            try
            {
                // The grid's table is emptied before merging, so it mirrors the manager's scope
                // sub-tasks instead of adding to the rows already there.
                wbsProjectScope.subtask.Clear();
                wbsProjectScope.subtask.Merge(_managerClass.Project_Scope_Manager.scopeSubTasks);

                // Every rebind of the WBS grid also recalculates the effort total and labour cost,
                // so the main window follows each check and uncheck.
                PerformFinancialOperation();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Returns total LOE.
        /// </summary>
        /// <returns></returns>
        private double getSubofLOE()
        { 
            // With no scope sub-tasks, the loop does not run and the total stays 0.
            double totalSum = 0;
            try
            {
                foreach (wbs.subtaskRow row in _managerClass.Project_Scope_Manager.ScopeSubTaskDT)
                {
                    // Total effort is the plain sum of each scope sub-task's total column. For
                    // example, rows of 2, 3.5 and 0 give 5.5.
                    totalSum +=row.total;
                }               
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return totalSum;
        }

        

        /// <summary>
        /// Binds the scope deliverables to the grid.
        /// </summary>
        private void BindDeliverablesGrid()
        {

            try
            {
                // Clear and then Merge, as in BindWbsGrid, so the deliverable grid matches the
                // manager's current scope deliverables.
                wbsProjectScope.deliverable.Clear();
                wbsProjectScope.deliverable.Merge(_managerClass.Project_Scope_Manager.scopeDeliverables);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion

        #region " Events "

        /// <summary>
        /// Runs when a tab is selected. It reloads the graph for the summary tab, and it rebuilds a
        /// tab's tree only when that tab's search box is empty, so a search the user typed earlier
        /// is kept.
        /// </summary>
        private void tbProjectScope_Selected(object sender, TabControlEventArgs e)
        {
            try
            {
                // The summary graph is reloaded every time its tab is selected, so it reflects the
                // latest scope.
                if (tbProjectScope.SelectedTab == tabProjectSummary)
                {
                    ucSubTaskGraph.LoadSubTaskGraphData(_managerClass);
                }

                // Any tab after the first is handled as the deliverables side. The first tab is
                // the WBS side.
                if (e.TabPageIndex > 0)
                {
                    // An empty box first gets its caption text back. The tree is then built with
                    // no filter, because the builders treat the caption as no search.
                    if (txtDeliverableSearch.Text == string.Empty)
                    {
                        SetSearchTextCaption(txtDeliverableSearch);
                        PopulateDeliverablesTreeView();
                    }

                    if (grdDeliverables.Table.SelectedRecords.Count > 0)
                    {
                        PoulateSelectedRecordInRightSection(grdDeliverables);
                    }
                }
                else
                {
                    // This is the WBS counterpart of the deliverable branch above.
                    if (txtSearch.Text == string.Empty)
                    {
                        SetSearchTextCaption(txtSearch);
                        PopulateTasksTreeView();
                    }

                    // Reselecting the tab refreshes the right-hand detail panel from whichever
                    // grid row is still selected.
                    if (grdWbsTask.Table.SelectedRecords.Count > 0)
                    {
                        PoulateSelectedRecordInRightSection(grdWbsTask);
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// This method will populate the deliverable tree view in the result tab
        /// </summary>
        private void PopulateDeliverablesTreeView()
        {

            // The raw search text is read here, before the box is trimmed, and is split into words
            // for the filtered branch.
            string deliverableSearchText = txtDeliverableSearch.Text;
            string strCriteria = "";
            try
            {
                //Remove event for performance tuning
                treeViewDeliverables.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);
               
                //Clear pre rendered nodes
                treeViewDeliverables.Nodes.Clear();
                // The shared ad-hoc deliverable folder is emptied on each rebuild. Its children
                // are added again below.
                AdHocDeliverableParentNode.Nodes.Clear();

                TreviewAttributes attributes = new TreviewAttributes();
                attributes = new TreviewAttributes();
                // The folder has no data row, so it gets a random integer as its id.
                attributes.id = new System.Random().Next().ToString();
                attributes.ItemSource = Enumerations.ScopeItemSource.AdHocDeliverableParentNode;
                AdHocDeliverableParentNode.Tag = attributes;

                DataTable newTable = new DataTable();
                DataView view = _managerClass.Wbs_Manager.WBSDeliverableDT.DefaultView;
                bool distinct = true;
                // view.ToTable(true, "category") returns the distinct category values of the
                // deliverable table.
                DataTable distinctDist = view.ToTable(distinct, "category"); 

                Dictionary<string, TreeNodeAdv> NodeAddedCategoryNameKeyList = new Dictionary<string, TreeNodeAdv>();
                
                // An empty box or the caption "search deliverable" (in any case, with surrounding
                // spaces ignored) builds the full tree.
                if (txtDeliverableSearch.Text == string.Empty
                    || txtDeliverableSearch.Text.Trim().ToLower() == "search deliverable")
                {
                    GenerateWholeDeliverableTree(attributes);
                    txtDeliverableSearch.Text = txtDeliverableSearch.Text.Trim();
                    wbs.deliverableRow[] deliverableRows =
                            (wbs.deliverableRow[])_managerClass.Wbs_Manager.WBSDeliverableDT.Select(strCriteria);
                    // strCriteria is empty, so Select returns every deliverable row. A node is
                    // made for each row and given its check state.
                    foreach (wbs.deliverableRow delRow in deliverableRows)
                    {
                        TreeNodeAdv childDeliverableNode = new TreeNodeAdv();
                        attributes = new TreviewAttributes();
                        attributes.ItemSource = (Enumerations.ScopeItemSource)delRow.source;
                        attributes.id = delRow.id;
                        childDeliverableNode.Text = delRow.name;
                        childDeliverableNode.Tag = attributes;

                        // Only ad-hoc deliverables are attached here, under the ad-hoc folder.
                        // Nodes for rows of other sources are built and checked but not attached
                        // in this loop.
                        if (delRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdHocDeliverable))
                        {
                            
                            // The root count is read before the folder is added, and the folder is
                            // then appended as the next root, so the first part is the folder's
                            // future index. For example, with five roots, the third ad-hoc item
                            // gets "5,2".
                            delRow.ui_ref = treeViewDeliverables.Nodes.Count + "," +   //Treeview's parent node . ie categories
                                            AdHocDeliverableParentNode.Nodes.Count; // Adhoc node count

                            AdHocDeliverableParentNode.Nodes.Add(childDeliverableNode);
                        }
                        // Check state comes from whether the id is present in scopeDeliverables.
                        RetainNodeState(childDeliverableNode);
                    }

                    // The folder is added only when it has children, so no empty ad-hoc root
                    // appears.
                    if (AdHocDeliverableParentNode.Nodes.Count > 0)
                    {
                        //Populate AdHocDeliverableParentNode as cateogryName node.
                        treeViewDeliverables.Nodes.Add(AdHocDeliverableParentNode);
                    }
                }
                else
                {
                    // The text is split on spaces, empty words dropped. A row matches if its name
                    // contains any of the words. For example, "Test Plan" matches "Test Report".
                    var deliverableSearchTextList = deliverableSearchText.Trim().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                    GenerateSearchBasedDeliverableTree(attributes, deliverableSearchTextList);
                    txtDeliverableSearch.Text = txtDeliverableSearch.Text.Trim();
                    wbs.deliverableRow[] deliverableRows =
                            (wbs.deliverableRow[])_managerClass.Wbs_Manager.WBSDeliverableDT.Select(strCriteria);
                    foreach (wbs.deliverableRow delRow in deliverableRows)
                    {
                        bool IsSearchTextFound = false;
                        foreach (string searchText in deliverableSearchTextList)
                        {
                            // string.Contains is an ordinal, case-sensitive test, so "plan" does
                            // not match "Plan". The WBS tree search, by contrast, ignores case.
                            if (delRow.name.Contains(searchText))
                            {
                                IsSearchTextFound = true;
                                break;
                            }
                        }

                        if (IsSearchTextFound)
                        {
                            TreeNodeAdv childDeliverableNode = new TreeNodeAdv();

                            attributes = new TreviewAttributes();
                            attributes.ItemSource = (Enumerations.ScopeItemSource)delRow.source;
                            attributes.id = delRow.id;
                            childDeliverableNode.Text = delRow.name;
                            childDeliverableNode.Tag = attributes;

                            // The ui_ref rule is the same as in the full-tree branch: the index
                            // the folder will take as a root, then the child's position inside it.
                            if (delRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdHocDeliverable))
                            {
                                delRow.ui_ref = treeViewDeliverables.Nodes.Count + "," +   //Treeview's parent node . ie categories
                                                AdHocDeliverableParentNode.Nodes.Count; // Adhoc node count

                                AdHocDeliverableParentNode.Nodes.Add(childDeliverableNode);
                            }

                            RetainNodeState(childDeliverableNode);
                        }

                    }

                    // As above, the folder is added as a root only if a matching ad-hoc
                    // deliverable was found.
                    if (AdHocDeliverableParentNode.Nodes.Count > 0)
                    {
                        //Populate AdHocDeliverableParentNode as cateogryName node.
                        treeViewDeliverables.Nodes.Add(AdHocDeliverableParentNode);
                    }
                }

                //this condition will ensure that the search results are not affected if node are
                //get agitate and collaps by the user
                if (txtDeliverableSearch.Text != string.Empty && txtDeliverableSearch.Text.Trim().ToLower() != "search deliverable")
                {
                    treeViewDeliverables.ExpandAll();
                }
                //Add event for performance tuning
                treeViewDeliverables.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);

            }
            catch (Exception ex)
            {
                // Errors are logged, not thrown. An exception before the handler is re-added
                // leaves the deliverable check handler detached.
                gen.WriteExceptionLog(ex, false);
            }
        }
        
        /// <summary>
        /// Retain the existing selection.
        /// </summary>
        /// <param name="node"></param>
        private void RetainNodeState(TreeNodeAdv node)
        {
            try
            {

                // The tag must already be a TreviewAttributes. A node without one makes this cast
                // fail.
                TreviewAttributes attributes = (TreviewAttributes)node.Tag;
                // The check state defaults to true, so a source not listed below (for example,
                // AdHocDeliverableParentNode or empty) is always shown checked.
                bool isChecked = true;


                // Every WBS-side source, including category, service and task, is checked only
                // when its id is a key in scopeSubTasks.
                if (attributes.ItemSource == Enumerations.ScopeItemSource.Category ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.Service ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.Task ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.SubTask ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.Deleted ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.AdHocCategory ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.AdminTask)
                {
                    // FindByid is the typed table's primary-key lookup, and it returns null when
                    // no scope row has this id.
                    if (_managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(attributes.id) == null)
                    {
                        isChecked = false;
                    }
                }
                else if (attributes.ItemSource == Enumerations.ScopeItemSource.AdHocSubTask ||
                        attributes.ItemSource == Enumerations.ScopeItemSource.AdminTaskAdHocSubTask)
                {
                    if (_managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(attributes.id) == null)
                    {
                        isChecked = false;
                    }
                }
                else if (attributes.ItemSource == Enumerations.ScopeItemSource.DeliverableName ||
                    attributes.ItemSource == Enumerations.ScopeItemSource.AdHocDeliverable)
                {
                    // Deliverable sources are checked against scopeDeliverables, not
                    // scopeSubTasks.
                    if (_managerClass.Project_Scope_Manager.scopeDeliverables.FindByid(attributes.id) == null)
                    {
                        isChecked = false;
                    }
                }
                // Setting Checked here can raise the tree's check events. Callers rebuilding a
                // tree detach the interactive-check handler first.
                node.Checked = isChecked;
            }
            catch (Exception ex)
            {
                throw ex;
            }


        }

        /// <summary>
        /// gets executed when you check/uncheck the deliverable node
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void treeViewDeliverables_AfterInteractiveChecks(object sender, TreeNodeAdvEventArgs e)
        {
            try
            {
                // A click on a partly checked parent is turned into a full check before anything
                // is read, so isChecked below is true.
                if (e.Node.CheckState == CheckState.Indeterminate)
                {
                    e.Node.Checked = true;
                }

                isAddNewClicked = false;

                string deliverableSearchText = "";
                // The caption text contains "search", so it is sent to the manager as an empty
                // search.
                if (txtDeliverableSearch.Text.IndexOf("search", StringComparison.CurrentCultureIgnoreCase) == -1)
                {
                    deliverableSearchText = txtDeliverableSearch.Text;
                }

                //if node is checked , check all the parents,grand parents etc
                List<string> parentNodeLocationList = new List<string>();

                bool isChecked = e.Node.Checked;

                TreviewAttributes attributes = (TreviewAttributes)e.Node.Tag;
                bool IsAddingNewItem = false;

                // The manager applies the check to the scope deliverables. It returns the node
                // paths whose check must be mirrored in the other tree.
                parentNodeLocationList = _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(attributes.id,
                                                                        attributes.ItemSource,
                                                                        isChecked,
                                                                        _managerClass.Project_Scope_Manager.DELIVERABLE_CALLER,
                                                                        deliverableSearchText, IsAddingNewItem, e.Node.Text);
                //Rebind WBS grid
                BindDeliverablesGrid();
                // The WBS grid is rebound too, which also refreshes effort and cost, because the
                // manager's deliverable update is followed by a rebind of the scope sub-tasks as
                // well.
                BindWbsGrid();
                // Service nodes use the four-argument ManageTreeViewSelection. All other sources
                // use the three-argument version in this class.
                if (attributes.ItemSource == Enumerations.ScopeItemSource.Service)
                {
                    ManageTreeViewSelection(attributes, parentNodeLocationList, isChecked, true);
                }
                else
                {
                    ManageTreeViewSelection(attributes, parentNodeLocationList, isChecked);
                }

                // After the grids and trees are updated, the detail panel is set up for the source
                // type and cleared, and then filled or hidden below.
                ManageComponenetDisplay(attributes.ItemSource);
                ClearInputFields();

                // After an uncheck, the panel is hidden only if no scope deliverables remain.
                // After a check, the panel shows the details of the ticked item.
                if (!isChecked)
                {
                    RemoveControlsForDeliverable();
                }
                else
                {
                    BindInformation(attributes.id, attributes.ItemSource);
                }

            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }

        }

        private void RemoveControlsForDeliverable()
        {
            try
            {
                // The panel stays visible while any deliverable is in scope. When the last one is
                // removed, it is hidden and its caption is reset.
                if (_managerClass.Project_Scope_Manager.scopeDeliverables.Rows.Count == 0)
                {
                    panDelRightBody.Visible = false;
                    tsDelRightCaption.Text = "Deliverable";
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// TreeViewAdv checks are handled here
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void treeViewWbs_AfterInteractiveChecks(object sender, TreeNodeAdvEventArgs e)
        {
            try
            {
                // A partly checked node is promoted to fully checked, in the same way as in the
                // deliverable handler.
                if (e.Node.CheckState == CheckState.Indeterminate)
                {
                    e.Node.Checked = true;
                }

                isAddNewClicked = false;

                //Reset to Null
                currentGroup = null;
                // As on the deliverable side, caption text is sent as an empty search.
                string subTaskSearchText = "";
                if (txtSearch.Text.IndexOf("search", StringComparison.CurrentCultureIgnoreCase) == -1)
                {
                    subTaskSearchText = txtSearch.Text;
                }

                bool isChecked = false;
                isChecked = e.Node.Checked;

                TreviewAttributes attributes = (TreviewAttributes)e.Node.Tag;

                // The final false is passed for the adding-new-item flag, which the deliverable
                // handler sends as false in the same way.
                ManageScopeSubTaskGrid(attributes.id,
                                       attributes.ItemSource,
                                       isChecked,
                                       _managerClass.Project_Scope_Manager.SUBTASK_CALLER,
                                       subTaskSearchText,
                                       false);

                // Only a check fills the detail panel and refreshes the category grid. An uncheck
                // clears the input fields.
                if (isChecked)
                {
                    ManageComponenetDisplay(attributes.ItemSource);
                    ClearInputFields();
                    BindInformation(attributes.id, attributes.ItemSource);

                    // Admin-task sources also have their zero-level row highlighted in the WBS
                    // grid.
                    if (attributes.ItemSource == Enumerations.ScopeItemSource.AdminTaskAdHocSubTask
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdminTask)
                    {
                        HighlightZltInWbsGrid(attributes.id, attributes.ItemSource);
                    }
                    //Added to refresh the grid from xml
                    BindWbsCategory();
                }
                else
                {
                    // The input fields are cleared on every uncheck, before the ad-hoc and admin
                    // cases are looked at.
                    ClearInputFields();
                    if (attributes.ItemSource == Enumerations.ScopeItemSource.AdHocSubTask ||
                        attributes.ItemSource == Enumerations.ScopeItemSource.AdminTaskAdHocSubTask
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdminTask)
                    {
                        wbs.subtaskRow SubTaskRow = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(attributes.id);

                        if (SubTaskRow != null)
                        {
                            if (SubTaskRow.isZeroLevel.Trim().ToLower() == STR_TRUE)
                            {
                            }
                        }
                    }
                }

                // This runs after both branches, so unchecking the last scope sub-task hides the
                // panel.
                RemoveControlsForWbsTaskAndAdhocSubTask();


            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void RemoveControlsForWbsTaskAndAdhocSubTask()
        {
            try
            {
                // The panel is hidden and the caption reset only when scopeSubTasks is empty.
                if (_managerClass.Project_Scope_Manager.scopeSubTasks.Rows.Count == 0)
                {
                    panRightBody.Visible = false;
                    tsTaskCaption.Text = "Sub Task";
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Sets the tree view selection of the assigned nodes.
        /// </summary>
        /// <param name="attributes"></param>
        /// <param name="location_nodes"></param>
        /// <param name="isChecked"></param>
        private void ManageTreeViewSelection(TreviewAttributes attributes, List<string> location_nodes, bool isChecked)
        {
            try
            {
                //Expand the treenode based on levels
                foreach (string nodeLocation in location_nodes)
                {
                    // Empty entries in the location list are skipped.
                    if (nodeLocation == "")
                        continue;

                    string[] LocationArray = new string[4];

                    // Each location is a comma-separated index path such as "0,1,2,0". Split
                    // returns a new array, replacing the four-slot array created above.
                    LocationArray = nodeLocation.Split(',');

                    // Deliverable-side sources walk treeViewWbs, and WBS-side sources walk
                    // treeViewDeliverables. The same path is walked once for each location.
                    if (attributes.ItemSource == Enumerations.ScopeItemSource.DeliverableName 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdHocDeliverable 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdHocDeliverableParentNode 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.empty)
                    {
                        ManageTreeViewSelection_Helper(LocationArray, treeViewWbs, isChecked);
                    }
                    else if (attributes.ItemSource == Enumerations.ScopeItemSource.SubTask 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.Task 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.Service
                        || attributes.ItemSource == Enumerations.ScopeItemSource.Category   
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdHocCategory 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdHocParentNode 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.Deleted
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdHocSubTask 
                        || attributes.ItemSource == Enumerations.ScopeItemSource.AdminTaskAdHocSubTask)
                    {
                        ManageTreeViewSelection_Helper(LocationArray, treeViewDeliverables, isChecked);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// This method checks WBS task and deliverable respectively.
        /// </summary>
        /// <param name="array"></param>
        /// <param name="targeTreeView"></param>
        /// <param name="isChecked"></param>
        private void ManageTreeViewSelection_Helper(string[] array,
                                                    TreeViewAdv targeTreeView,
                                                    bool isChecked)
        {
            try
            {
                TreeNodeAdv CurrentNode = null;

                // Both check handlers are detached so that setting Checked below does not run
                // either handler again. The finally block reattaches them, even after the early
                // return.
                treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                treeViewDeliverables.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);

                // If the target tree is empty, the method returns without checking any node.
                if (targeTreeView.Nodes.Count == 0)
                {
                    return;
                }

                //select the particular node
                foreach (string node in array)
                {
                    // Empty path parts are skipped, so "1,,2" is read as "1,2".
                    if (node == "")
                        continue;

                    if(CurrentNode==null)
                    {
                        // Each part picks a child of the current node, or a root when no node has
                        // been picked yet. An index out of range is skipped, and the walk stays on
                        // the node already reached. For example, "2,9" in a tree whose third root
                        // has three children ends at that root. A part that is not a number makes
                        // Convert.ToInt32 throw.
                        if (Convert.ToInt32(node)>-1 && Convert.ToInt32(node) < targeTreeView.Nodes.Count)
                        {
                        //Select the appropriate treenode.After adding additional node at inline we dont have any level here.
                        CurrentNode = targeTreeView.Nodes[Convert.ToInt32(node)];
                        }
                    }
                    else  if (Convert.ToInt32(node)>-1 && Convert.ToInt32(node) < CurrentNode.Nodes.Count)
                    {
                        //Select the appropriate treenode.After adding additional node at inline we dont have any level here.
                        CurrentNode = CurrentNode.Nodes[Convert.ToInt32(node)];
                    }
                }

                // Only the node where the walk ended is checked or unchecked. If every index was
                // out of range, nothing changes.
                if (CurrentNode != null)
                {
                    CurrentNode.Checked = isChecked;

                    //to overcome source seeking back after major operation.
                    HighlightActiveNode(CurrentNode, targeTreeView);
                }                
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                // The handlers are re-added here whether the walk succeeded, returned early or
                // threw.
                treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                treeViewDeliverables.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);
            }
        }


        private void HighlightActiveNode(TreeNodeAdv node, TreeViewAdv targetTreeview)
        {
            try
            {
                // Each tree keeps its own last highlighted node in a field, so that its colour can
                // be reset before the new node is highlighted.
                TreeNodeAdv LastActiveNode = null;

                //refresh the last selected node
                if (targetTreeview.Name == treeViewDeliverables.Name)
                {
                    LastActiveNode = deliverable_Last_ActiveNode;
                }
                else
                {
                    LastActiveNode = subTask_Last_ActiveNode;
                }

                Syncfusion.Drawing.BrushInfo colorBrush = null;

                // The previous node's background is reset to a default BrushInfo, which removes
                // the light blue set on an earlier call.
                if (LastActiveNode != null)
                {
                    TreviewAttributes LastActiveNodeAttribute = (TreviewAttributes)LastActiveNode.Tag;

                    if (LastActiveNodeAttribute.ItemSource == Enumerations.ScopeItemSource.AdminTaskAdHocSubTask ||
                       LastActiveNodeAttribute.ItemSource == Enumerations.ScopeItemSource.AdHocSubTask)
                    {
                        colorBrush = new Syncfusion.Drawing.BrushInfo();
                        LastActiveNode.Background = colorBrush;
                    }
                    else
                    {
                        colorBrush = new Syncfusion.Drawing.BrushInfo();
                        LastActiveNode.Background = colorBrush;
                    }
                }

                //Set the ActiceNode of the treeviewadv
                targetTreeview.ActiveNode = node;

                LastActiveNode = node;

                //Expand the level of the node
                node.Parent.Expand();

                // Up to three ancestor levels are expanded, which covers a sub-task's task,
                // service and category, so the node is visible. node.Parent is expanded without a
                // null check and must exist.
                if (node.Parent.Parent != null)
                {
                    node.Parent.Parent.Expand();

                    if (node.Parent.Parent.Parent != null)
                    {
                        node.Parent.Parent.Parent.Expand();
                    }
                }

                //Back color change
                colorBrush = new Syncfusion.Drawing.BrushInfo(Color.LightBlue);
                // The new node is highlighted light blue, and this colour is cleared again on the
                // next call for the same tree.
                node.Background = colorBrush;

                // The last-active field is updated for the tree that was passed in. The matching
                // grid row is then highlighted by node text and parent text.
                if (targetTreeview.Name == treeViewDeliverables.Name)
                {
                    deliverable_Last_ActiveNode = node;
                    HighlightDeliverableGridRow(grdDeliverables, node.Text, node.Parent.Text);
                }
                else
                {
                    subTask_Last_ActiveNode = node;
                    HighlightSubTaskGridRow(grdWbsTask, node.Text, node.Parent.Text);
                }

            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }

        }





        #endregion
    }
}
