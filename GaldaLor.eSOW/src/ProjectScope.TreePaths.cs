/*
 * Builds and maintains the scope screen's two Syncfusion trees from the WBS DataSet held by the
 * manager class: the work-breakdown tree of services, tasks, subtasks and zero-level nodes, and
 * the deliverables tree. Node positions are stored on rows as comma-separated index paths in
 * ui_ref. UpdateUiRef writes four-part paths for ad hoc zero-level tasks into both the ad hoc
 * library and scope subtask tables, and ExpandTreeForZlt reads such a path back to open that
 * branch. The deliverable tree builders write two-part paths for ad hoc deliverables. Most helpers
 * log exceptions through gen.WriteExceptionLog and return a default value instead of throwing.
 */
#region Using directives

using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.Manager;
using static GaldaLor.eSOW.Schema.wbs;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Tools;

#endregion

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : UserControl
    {
        #region Misc functions

        /// <summary>
        /// Walks the row's ui_ref path level by level. A node is expanded only when the next
        /// comma-separated part exists and parses as an integer, except the fourth-level node,
        /// which is expanded whenever it is found. For example, "2,0,3,1" opens service 2, its task
        /// 0, that task's subtask 3 and then child 1, while "2,0" opens only service 2. A path with
        /// a single part expands nothing.
        /// </summary>
        private void ExpandTreeForZlt(subtaskRow row)
        {
            // The check handlers of both trees are detached while nodes are expanded in code, and
            // they are reattached in the finally block even when resolving the path throws.
            treeViewWbs.AfterInteractiveChecks -= treeViewWbs_AfterInteractiveChecks;
            treeViewDeliverables.AfterInteractiveChecks -= treeViewDeliverables_AfterInteractiveChecks;

            try
            {
                var ui_ref = row.ui_ref;
                // An empty ui_ref splits into one empty part, which fails the numeric test, so
                // nothing is expanded.
                var ui_refArr = ui_ref.Split(',');
                if (ui_refArr.Length > 0
                    && isNumeric(ui_refArr[0], System.Globalization.NumberStyles.Integer))
                {
                    TreeNodeAdv serviceNode = treeViewWbs.Nodes[Convert.ToInt32(ui_refArr[0])];
                    if (serviceNode != null
                        && ui_refArr.Length > 1
                        && isNumeric(ui_refArr[1], System.Globalization.NumberStyles.Integer))
                    {
                        serviceNode.Expand();
                        TreeNodeAdv taskNode = serviceNode.Nodes[Convert.ToInt32(ui_refArr[1])];
                        if (taskNode != null
                            && ui_refArr.Length > 2
                            && isNumeric(ui_refArr[2], System.Globalization.NumberStyles.Integer))
                        {
                            taskNode.Expand();
                            TreeNodeAdv subTaskNode = taskNode.Nodes[Convert.ToInt32(ui_refArr[2])];
                            if (subTaskNode != null
                                && ui_refArr.Length > 3
                                && isNumeric(ui_refArr[3], System.Globalization.NumberStyles.Integer))
                            {
                                subTaskNode.Expand();
                                TreeNodeAdv zltNode = subTaskNode.Nodes[Convert.ToInt32(ui_refArr[3])];
                                if (zltNode != null)
                                {
                                    zltNode.Expand();
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                // Any failure while resolving the path is logged and swallowed, so the caller
                // continues normally.
                gen.WriteExceptionLog(generalEx, false);
            }
            finally
            {
                treeViewWbs.AfterInteractiveChecks += treeViewWbs_AfterInteractiveChecks;
                treeViewDeliverables.AfterInteractiveChecks += treeViewDeliverables_AfterInteractiveChecks;
            }
        }

        /// <summary>
        /// Adds a conditional format to grdWbsTask that paints every field cell aqua when the
        /// record's isZeroLevel value matches 'true'. Each call adds a new descriptor to the
        /// collection rather than replacing an existing one.
        /// </summary>
        private void SetGridRowColor()
        {
            try
            {
                var backColorConditionalDescriptor = new GridConditionalFormatDescriptor();
                backColorConditionalDescriptor.Appearance.AnyRecordFieldCell.BackColor = Color.Aqua;
                backColorConditionalDescriptor.Expression = "[isZeroLevel]  LIKE 'true'";
                grdWbsTask.TableDescriptor.ConditionalFormats.Add(backColorConditionalDescriptor);
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
        }


        // First, let's define a function that validates the strings: 
        public bool isNumeric(string val, System.Globalization.NumberStyles NumberStyle)
        {
            // Uses Double.TryParse with the given style and the current culture, and discards the
            // parsed value. With NumberStyles.Integer, which the callers pass, leading and
            // trailing white space and a leading sign are accepted, but decimal points and group
            // separators are not. For example, " 3" passes and "3.0" fails.
            double result;
            return Double.TryParse(val, NumberStyle,
                System.Globalization.CultureInfo.CurrentCulture, out result);
        }

        /// <summary>
        /// Overlays the first image of imageList1 on nodes tagged as ad hoc zero-level tasks or
        /// subtasks. The image is drawn at the node's RightImagesX and at the top of its
        /// text-and-image bounds.
        /// </summary>
        private void treeViewWbs_AfterNodePaint(object sender, TreeNodeAdvPaintEventArgs e)
        {
            if (e.Node != null)
            {
                // Every painted node must carry a TreviewAttributes tag, because this handler
                // reads ItemSource directly from the cast tag.
                var tag = (TreviewAttributes)e.Node.Tag;
                if (tag.ItemSource == ScopeItemSource.ZLTTask || tag.ItemSource == ScopeItemSource.ZLTSTASK)
                {
                    // image x coord located in RightImagesX
                    int x = e.Node.RightImagesX;
                    Point p = new Point(x, e.Node.TextAndImageBounds.Y);
                    e.Graphics.DrawImage(imageList1.Images[0], p);
                }
            }
        }

        /// <summary>
        /// Fully expands every top-level node whose source is zScopeItems. For any other top-level
        /// node, it opens the whole path down to each checked fourth-level node. For example, a
        /// checked node at service 1, task 2, subtask 0, child 4 opens all four levels, while
        /// branches without a checked fourth-level node keep their current state.
        /// </summary>
        private void ExpandWbsTree()
        {
            // As in ExpandTreeForZlt, both check handlers are detached for the duration of the
            // call and restored in finally.
            treeViewWbs.AfterInteractiveChecks -= treeViewWbs_AfterInteractiveChecks;
            treeViewDeliverables.AfterInteractiveChecks -= treeViewDeliverables_AfterInteractiveChecks;

            try
            {
                foreach (TreeNodeAdv node in treeViewWbs.Nodes)
                {
                    if (((TreviewAttributes)node.Tag).ItemSource == ScopeItemSource.zScopeItems)
                    {
                        node.Expand();
                    }
                    else
                    {
                        foreach (TreeNodeAdv subNode in node.Nodes)
                        {
                            foreach (TreeNodeAdv innerNode in subNode.Nodes)
                            {
                                // Only the checked state at this depth is tested. A checked task
                                // or subtask with no checked child below it is not opened here.
                                foreach (TreeNodeAdv supriseNode in innerNode.Nodes)
                                {
                                    if (supriseNode.Checked)
                                    {
                                        node.Expand();
                                        subNode.Expand();
                                        innerNode.Expand();
                                        supriseNode.Expand();
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            finally
            {
                treeViewWbs.AfterInteractiveChecks += treeViewWbs_AfterInteractiveChecks;
                treeViewDeliverables.AfterInteractiveChecks += treeViewDeliverables_AfterInteractiveChecks;
            }
        }

        /// <summary>
        /// Function that updates the UIRef on node
        /// </summary>
        private void UpdateUiRef()
        {
            // Recomputes the position path of every ad hoc zero-level task from the current node
            // indexes and stores it through UpdateZltUiRef_Helper, in the format that
            // ExpandTreeForZlt reads back. The paths are positional, so they match the tree only
            // as it stood when this method last ran.
            try
            {
                //Loop thru each node
                foreach (TreeNodeAdv serviceNode in treeViewWbs.Nodes)
                {
                    foreach (TreeNodeAdv taskNode in serviceNode.Nodes)
                    {
                        foreach (TreeNodeAdv subTaskNode in taskNode.Nodes)
                        {

                            #region Populate Services

                            foreach (TreeNodeAdv zltNode in subTaskNode.Nodes)
                            {
                                var attributes = (TreviewAttributes)zltNode.Tag;
                                // Only ZLTTask nodes at the fourth level receive a path. ZLTSTASK
                                // nodes and nodes at other depths are left unchanged.
                                if (attributes.ItemSource == ScopeItemSource.ZLTTask)
                                {
                                    // Compute node path;
                                    String ui_ref = serviceNode.Index + "," +
                                                    taskNode.Index + "," +
                                                    subTaskNode.Index + "," +
                                                    zltNode.Index;
                                    // For example, service index 1, task 0, subtask 2 and node 3
                                    // give the path "1,0,2,3".
                                    UpdateZltUiRef_Helper(attributes.id, ui_ref);
                                }
                            }
                            #endregion
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
        }

        /// <summary>
        /// Function To Method that helps update the UIRef of the AdHoc zero level
        /// tasks.
        /// </summary>
        private void UpdateZltUiRef_Helper(string id, string uiRef)
        {
            // Writes the same path to the ad hoc library subtask row and to the scope subtask row
            // with this id. Either row may be missing, in which case it is skipped.
            try
            {
                subtaskRow row = _managerClass.User_Data_Manager.FindAdHocLibrarySubTask(id);
                if (row != null)
                {
                    row.ui_ref = uiRef;
                    // AcceptChanges marks the whole ad hoc library dataset unchanged, so this edit
                    // and any other pending edits in it no longer appear as modified.
                    _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.AcceptChanges();
                }

                subtaskRow refFinder = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(id);
                if (refFinder != null)
                {
                    refFinder.ui_ref = uiRef;
                    _managerClass.Project_Scope_Manager.ScopeSubTaskDT.AcceptChanges();
                }

            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
        }

        /// <summary>
        /// Function that checks if any searchText exists in the textdata
        /// </summary>
        private bool StringContenAnySearchText(string textData, string searchText)
        {
            // Returns true as soon as any space-separated word of searchText occurs in textData,
            // using a case-sensitive match. Empty text or an empty search returns false. For
            // example, searching "site survey" against "Survey report" returns false, because
            // "site" is absent and "survey" differs in case.
            bool matched = false;
            if (textData != string.Empty && searchText != string.Empty)
            {
                string[] searchSplit = searchText.Split(' ');
                foreach (string txt in searchSplit)
                {
                    if (txt != string.Empty && textData.Contains(txt))
                    {
                        matched = true;
                        break;
                    }
                }
            }
            return matched;
        }

        /// <summary>
        /// Returns the Service Id of the subtask
        /// </summary>
        /// <param name="subTaskId">subTaskId</param>
        /// <returns>Service Record Id</returns>
        private string GetServiceIdBySubTaskId(string subTaskId)
        {
            // Climbs from subtask to task to service through three DataTable.Select filters on id,
            // taking the first match at each step. If the subtask id is empty or any step finds no
            // row, the result remains the empty string.
            string servId = string.Empty;
            try
            {
                if (subTaskId != string.Empty)
                {
                    var stRow = (subtaskRow[])_managerClass.Wbs_Manager.WBSDS.subtask.Select("id='" + subTaskId + "'");
                    if (stRow != null && stRow.Length > 0)
                    {
                        var tRow = (taskRow[])_managerClass.Wbs_Manager.WBSDS.task.Select("id='" + stRow[0].task_Id + "'");
                        if (tRow != null && tRow.Length > 0)
                        {
                            var sRow = (serviceRow[])_managerClass.Wbs_Manager.WBSDS.service.Select("id='" + tRow[0].service_Id + "'");
                            if (sRow != null && sRow.Length > 0)
                            {
                                servId = sRow[0].id;
                            }
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return servId;
        }

        /// <summary>
        /// Searches only the top-level nodes, comparing tag ids, and returns the first match. Child
        /// nodes are never searched, and null is returned when nothing matches.
        /// </summary>
        private TreeNodeAdv GetTreeNodeById(TreeViewAdv tree, string id)
        {
            TreeNodeAdv node = null;
            try
            {
                foreach (TreeNodeAdv nodes in tree.Nodes)
                {
                    var tag = (TreviewAttributes)nodes.Tag;
                    if (tag.id == id)
                    {
                        node = nodes;
                        break;
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return node;
        }

        /// <summary>
        /// Returns the zero-based position of the first top-level node whose tag id matches, by
        /// incrementing the counter before each comparison. For example, a match in the third node
        /// gives 2. An empty tree gives -1, and when no node matches, the result is the index of
        /// the last node.
        /// </summary>
        private int CountOfNodeInTree(TreeViewAdv tree, string id)
        {
            int result = -1;
            try
            {
                foreach (TreeNodeAdv nodes in tree.Nodes)
                {
                    result++;
                    var tag = (TreviewAttributes)nodes.Tag;
                    if (tag.id == id)
                    {
                        break;
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return result;
        }

        /// <summary>
        /// function that manages the selection of parent node
        /// based on location selection sent as parameter.
        /// </summary>
        /// <param name="attributes">attributes checked/unchecked </param>
        /// <param name="location_nodes">location nodes to check or uncheck</param>
        /// <param name="isChecked">true or false</param>
        private void ManageTreeViewSelection(TreviewAttributes attributes, List<string> location_nodes, bool isChecked, bool fromDeliverable)
        {
            // Applies the check state to treeViewWbs once for each location path, through
            // ManageTreeViewSelection_Helper.
            try
            {
                foreach (var opt in location_nodes)
                {
                    // Empty entries are skipped. Every other entry is passed to the helper as its
                    // comma-split parts, however many parts it has.
                    if (opt != string.Empty)
                    {
                        var locationArray = new string[4];
                        locationArray = opt.Split(',');
                        ManageTreeViewSelection_Helper(locationArray, treeViewWbs, isChecked);
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
        }

        /// <summary>
        /// returns deliverables under selected service
        /// </summary>
        /// <param name="serviceId">selected service</param>
        /// <returns>deliverables</returns>
        private List<deliverableRow> GetDeliverablesByServiceId(string serviceId)
        {
            // Gathers the deliverables of a service by walking from tasks to subtasks to
            // deliverables. The list is created only when the first deliverable is found, so a
            // service with no deliverables returns null rather than an empty list.
            List<deliverableRow> deliverables = null;
            try
            {
                //step1: Gets the tasks
                taskRow[] taskArray = GetTasksByServiceId(serviceId);
                if (taskArray != null && taskArray.Length > 0)
                {
                    //step2: Gets subtask based on each task
                    foreach (taskRow row in taskArray)
                    {
                        subtaskRow[] subTaskArray = GetSubTasksByTaskId(row.id);
                        if (subTaskArray != null && subTaskArray.Length > 0)
                        {
                            //step3: Gets deliverable based on subtask
                            foreach (subtaskRow subTaskRow in subTaskArray)
                            {
                                deliverableRow[] delArray = GetDeliverableBySubTaskId(subTaskRow.id);
                                //step4: Add to the list
                                foreach (deliverableRow delRow in delArray)
                                {
                                    if (deliverables == null)
                                    {
                                        deliverables = new List<deliverableRow>();
                                    }

                                    // Contains compares row references, so the same deliverable
                                    // row reached through two subtasks is added only once.
                                    if (!deliverables.Contains(delRow))
                                    {
                                        deliverables.Add(delRow);
                                    }

                                }
                            }
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return deliverables;
        }

        /// <summary>
        /// returns tasks based on service id
        /// </summary>
        /// <param name="serviceId">service id</param>
        /// <returns>list of tasks</returns>
        private taskRow[] GetTasksByServiceId(string serviceId)
        {
            taskRow[] taskRowArray = null;
            try
            {
                // The service id is placed between quotes in the filter. If the filter throws, the
                // error is logged and null is returned, which GetDeliverablesByServiceId treats as
                // having no tasks.
                taskRowArray = (taskRow[])_managerClass.Wbs_Manager.WBSDS.task.Select("service_Id = '" + serviceId + "'");
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return taskRowArray;
        }

        /// <summary>
        /// Gets the Subtasks based on task id
        /// </summary>
        /// <param name="taskId">task id.</param>
        /// <returns>Subtasks</returns>
        private subtaskRow[] GetSubTasksByTaskId(string taskId)
        {
            subtaskRow[] subTaskRowArray = null;
            try
            {
                // Same pattern as GetTasksByServiceId, filtering on task_Id. Null is returned
                // after logging when the filter throws.
                subTaskRowArray = (subtaskRow[])_managerClass.Wbs_Manager.WBSDS.subtask.Select("task_Id = '" + taskId + "'");
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return subTaskRowArray;
        }

        /// <summary>
        /// returns deliverables based on subtask id.
        /// </summary>
        /// <param name="subTaskId">subtask Id</param>
        /// <returns>list of deliverables</returns>
        private deliverableRow[] GetDeliverableBySubTaskId(string subTaskId)
        {
            deliverableRow[] delivRowArray = null;
            try
            {
                // Filters deliverables on subtask_Id. Null is returned after logging when the
                // filter throws.
                delivRowArray = (deliverableRow[])_managerClass.Wbs_Manager.WBSDS.deliverable.Select("subtask_Id = '" + subTaskId + "'");
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
            return delivRowArray;
        }

        /// <summary>
        /// function that generates the deliverable tree for every service.
        /// </summary>
        /// <param name="tvAttributes">selected attribute from wbs tree</param>
        private void GenerateWholeDeliverableTree(TreviewAttributes tvAttributes)
        {
            // Appends one node per service to treeViewDeliverables without clearing the tree
            // first. Every deliverable gets a node built for it and passed to RetainNodeState.
            // Only ad hoc deliverables are attached under the service node, and each receives a
            // ui_ref of "serviceIndex,childIndex".
            try
            {
                foreach (serviceRow extRow in _managerClass.Wbs_Manager.WBSDS.service)
                {
                    var servNode = new TreeNodeAdv();
                    servNode.Text = extRow.name;
                    TreviewAttributes attr = new TreviewAttributes();
                    attr.id = extRow.id;
                    attr.ItemSource = ScopeItemSource.WBSService;
                    servNode.Tag = attr;

                    // The service node is added before its children, so CountOfNodeInTree below
                    // can find the node's position in the tree.
                    treeViewDeliverables.Nodes.Add(servNode);

                    List<deliverableRow> deliverables = GetDeliverablesByServiceId(extRow.id);
                    if (deliverables != null)
                    {
                        foreach (deliverableRow delRow in deliverables)
                        {
                            TreeNodeAdv node = new TreeNodeAdv();
                            attr = new TreviewAttributes();
                            attr.ItemSource = (ScopeItemSource)delRow.source;
                            attr.id = delRow.id;
                            node.Text = delRow.name;
                            node.Tag = attr;

                            if (delRow.source == (int)ScopeItemSource.AdHocDeliverable)
                            {
                                // The child count is read before the Add, so it equals the new
                                // child's index. For example, the third ad hoc deliverable under
                                // the service at index 1 receives "1,2".
                                var serRowId = CountOfNodeInTree(treeViewDeliverables, extRow.id).ToString();
                                delRow.ui_ref = serRowId + "," + servNode.Nodes.Count;
                                servNode.Nodes.Add(node);
                            }

                            //Retain node properties
                            RetainNodeState(node);
                        }
                    }
                }
            }
            catch (Exception generalEx)
            {
                gen.WriteExceptionLog(generalEx, false);
            }
        }

        /// <summary>
        /// gets deliverables based on searched strings.
        /// </summary>
        /// <param name="tvAttributes">attribute</param>
        /// <param name="searchArray">search strings</param>
        private void GenerateSearchBasedDeliverableTree(TreviewAttributes tvAttributes, string[] searchArray)
        {
            // For each service, a service name containing any search string keeps all of that
            // service's ad hoc deliverables. Otherwise, only ad hoc deliverables whose own names
            // contain a search string are kept. Both matches ignore case because both sides are
            // lowered.
            foreach (serviceRow row in _managerClass.Wbs_Manager.WBSDS.service)
            {
                bool foundFlag = false;

                foreach (string searchText in searchArray)
                {
                    if (row.name.ToLower().Contains(searchText.ToLower()))
                    {
                        foundFlag = true;
                        break;
                    }
                }

                // Unlike the whole-tree builder, the service node is built here but added to the
                // tree only after its children are known.
                var servNode = new TreeNodeAdv();
                servNode.Text = row.name;
                TreviewAttributes attr = new TreviewAttributes();
                attr.id = row.id;
                attr.ItemSource = ScopeItemSource.WBSService;
                servNode.Tag = attr;

                List<deliverableRow> deliverables = GetDeliverablesByServiceId(row.id);
                // A null result from GetDeliverablesByServiceId is replaced with an empty list, so
                // the loop below simply runs zero times.
                if (deliverables == null) deliverables = new List<deliverableRow>();
                foreach (deliverableRow delRow in deliverables)
                {
                    //add node
                    if (foundFlag)
                    {
                        var node = new TreeNodeAdv();
                        attr = new TreviewAttributes();
                        attr.ItemSource = (ScopeItemSource)delRow.source;
                        attr.id = delRow.id;
                        node.Text = delRow.name;
                        node.Tag = attr;
                        if (delRow.source == (int)ScopeItemSource.AdHocDeliverable)
                        {
                            var serRowId = treeViewDeliverables.Nodes.Count.ToString();
                            delRow.ui_ref = serRowId + "," + servNode.Nodes.Count;
                            servNode.Nodes.Add(node);
                        }

                        //Retain node properties
                        RetainNodeState(node);
                        // The name match on the service already qualifies every deliverable, so
                        // the per-deliverable search test is skipped.
                        continue;
                    }

                    else
                    {
                        bool matched = false;
                        foreach (string searchText in searchArray)
                        {
                            // The same case-insensitive any-word test is applied to the
                            // deliverable's own name when the service name did not match.
                            if (delRow.name.ToLower().Contains(searchText.ToLower()))
                            {
                                matched = true;
                                break;
                            }
                        }
                        if (matched)
                        {
                            var node = new TreeNodeAdv();

                            attr = new TreviewAttributes();
                            attr.ItemSource = (ScopeItemSource)delRow.source;
                            attr.id = delRow.id;

                            node.Text = delRow.name;
                            node.Tag = attr;

                            if (delRow.source == (int)ScopeItemSource.AdHocDeliverable)
                            {
                                var serRowId = treeViewDeliverables.Nodes.Count.ToString();
                                delRow.ui_ref = serRowId + "," + servNode.Nodes.Count;
                                servNode.Nodes.Add(node);
                            }

                            //Retain node properties
                            RetainNodeState(node);
                        }
                    }
                }
                // Services that gained no children are left out of the filtered tree.
                if (servNode.Nodes.Count > 0)
                {
                    treeViewDeliverables.Nodes.Add(servNode);
                }
                if (treeViewDeliverables.Nodes.Count > 0)
                {
                    treeViewDeliverables.ExpandAll();
                }
            }
        }

        /// <summary>
        /// Function that updates the deliverables that are stand alone ad hoc(does not have ui_ref)
        /// and populates the cmbAdhocDel
        /// </summary>
        private bool StandAloneAdHocDeliverables(bool allowRemove)
        {
            // Loads the stand-alone ad hoc deliverables and inserts a "--Select--" placeholder
            // with id "-1" at index 0. It then binds a copy of the table to cmbAdhocDel, showing
            // the name and using the id as the value. The placeholder guarantees at least one row,
            // so the method returns true once binding succeeds.
            try
            {
                deliverableDataTable dt = _managerClass.Wbs_Manager.GetDeliverableTable(ScopeItemSource.StandAloneAdHoc);
                deliverableRow row = dt.NewdeliverableRow();
                row.name = "--Select--";
                row.id = "-1";
                row.subtask_id = "-1";
                dt.Rows.InsertAt(row, 0);

                // The copy carries both the structure and the rows, including the placeholder, so
                // the count test passes whenever loading succeeded.
                deliverableDataTable toRemove = (deliverableDataTable)dt.Copy();
                if (toRemove != null && toRemove.Count > 0)
                {
                    dt = (deliverableDataTable)toRemove.Copy();
                    // AcceptChanges marks the inserted placeholder and the other rows as unchanged
                    // in the copy that becomes the data source.
                    dt.AcceptChanges();

                    cmbAdhocDel.DataSource = dt;
                    cmbAdhocDel.DisplayMember = "name";
                    cmbAdhocDel.ValueMember = "id";

                    if (dt.Count > 0) { return true; }
                }
                else
                {
                    return false;
                }
            }
            catch (Exception generalEx)
            {
                // Unlike the other helpers in this class, this method passes failures to the
                // caller instead of logging them.
                throw generalEx;
            }
            return false;
        }

        #endregion

        /// <summary>
        /// Disposes the designer's component container only on an explicit dispose, then lets the
        /// base UserControl release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
