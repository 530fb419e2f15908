/*
 * The values the library and its callers switch on. Where files of different versions name one
 * value differently, the names stand for the same number.
 */
namespace GaldaLor.eSOW.Library.Enumerations
{
    /// <summary>
    /// SYSTEM after New (nothing is validated), USER_SELECTION while the user saves; error providers
    /// and grids list the modes they check in their Tag ("2", "2,3").
    /// </summary>
    public enum ProjectMode
    {
        SYSTEM = 1,
        USER_SELECTION = 2,
        RS = USER_SELECTION,
        Create = USER_SELECTION
    }

    /// <summary>
    /// Where reference data comes from: the compressed snapshots of the data access layer (DB and
    /// its other names) or the encrypted XML files under the base path (XML and its other names).
    /// </summary>
    public enum ProjectSource
    {
        DB = 1,
        Database = DB,
        LoadFromFile = DB,
        Salesforce = DB,
        eSOW = DB,
        Template = DB,
        XML = 2,
        Xml = XML,
        LoadFromDB = XML,
        Eprm = XML,
        OaTS = XML,
        ActivityList = XML
    }

    /// <summary>
    /// Any language other than English inserts its name into data file names.
    /// </summary>
    public enum CurrentLanguage
    {
        English = 0
    }

    /// <summary>
    /// Common.role: 1 for internal and channel partner users, 2 for everyone else.
    /// </summary>
    public enum Roles
    {
        Internal = 1,
        Partner = 2
    }

    /// <summary>
    /// error_type of a validation row: errors stop a save, warnings ask first, information rows
    /// are only listed. All selects every row; None matches no row.
    /// </summary>
    public enum Errortype
    {
        None = 0,
        ErrorIcon = 1,
        Error = ErrorIcon,
        Exception = ErrorIcon,
        WarningIcon = 2,
        Warning = WarningIcon,
        IB = 3,
        Information = IB,
        All = 4
    }

    /// <summary>
    /// Where a scope item comes from (the source of a subtask or deliverable row) and what a tree
    /// node shows. The names of one value come from the several places (trees, details panel,
    /// scope manager, library) that refer to the same kind of item.
    /// </summary>
    public enum ScopeItemSource
    {
        /// <summary>A category of the work breakdown (tree node).</summary>
        Category = 1,
        /// <summary>A service (tree node of the task and deliverable trees).</summary>
        Service = 2,
        WBSService = Service,
        /// <summary>A task of the work breakdown (tree node, task details).</summary>
        WBS_PHASE = 3,
        Task = WBS_PHASE,
        /// <summary>Sub task details of a work breakdown item.</summary>
        WBS_TASK = 4,
        /// <summary>A subtask of the catalogue: its rows' source, its tree nodes and its details.</summary>
        WBS_SUBTASK = 5,
        SubTask = WBS_SUBTASK,
        WBSSubtask = WBS_SUBTASK,
        WBS_SUBTASK_LCL = WBS_SUBTASK,
        C_WBS = WBS_SUBTASK,
        /// <summary>An ad hoc subtask of the user's library (merged into the catalogue, listed under the ad hoc node).</summary>
        AdhocSubtask = 6,
        AdHocCategory = AdhocSubtask,
        Adhoc = AdhocSubtask,
        AdHocSubTask = AdhocSubtask,
        AdHoc_SubTask = AdhocSubtask,
        AdHoc_Library_SubTask = AdhocSubtask,
        ADHOC_SUBTASK_LIB = AdhocSubtask,
        AdHocLibrary = AdhocSubtask,
        AdhocLibarySubTask = AdhocSubtask,
        /// <summary>An ad hoc subtask of this project only (also the target that opens the subtask details for a new one).
        /// Enum.GetName must give an ad hoc name for it (ProjectManager flags ad hoc subtasks by name): the order below does.</summary>
        ADHOC_SUBTASK_NEW = 7,
        LIB_SUBTASK = ADHOC_SUBTASK_NEW,
        AdHoc_SubTask_New = ADHOC_SUBTASK_NEW,
        /// <summary>The ad hoc node of the task tree: all ad hoc library subtasks.</summary>
        AdHocParentNode = 8,
        AdhocSubtaskLibAll = AdHocParentNode,
        /// <summary>A zero-level item (a task without subtasks) of the catalogue.</summary>
        ZERO_LEVEL_WBS = 9,
        AdminTask = ZERO_LEVEL_WBS,
        NO_SUBTASK_WBS_EXISTING = ZERO_LEVEL_WBS,
        /// <summary>An ad hoc zero-level item under a catalogue task.</summary>
        ZERO_LEVEL_ADHOC = 10,
        AdminTaskAdHocSubTask = ZERO_LEVEL_ADHOC,
        NO_SUBTASK_ADHOC_USER_CREATED = ZERO_LEVEL_ADHOC,
        /// <summary>A deliverable of the catalogue (every catalogue deliverable is given this source when the catalogue loads; the deliverables tree shows these).</summary>
        WBSDeliverable = 11,
        AdHocDel = WBSDeliverable,
        AdHocDeliverable = WBSDeliverable,
        WBS_DELIVERABLE = WBSDeliverable,
        WBS_DELIVERABLE_LCL = WBSDeliverable,
        WBS_DOCUMENT = WBSDeliverable,
        DeliverableName = WBSDeliverable,
        /// <summary>An ad hoc deliverable of the user's library.</summary>
        AdhocDeliverable = 12,
        AdhocLibrary = AdhocDeliverable,
        LIB_DELIVERABLE = AdhocDeliverable,
        ADHOC_DELIVERABLE_LIB = AdhocDeliverable,
        Library_Document = AdhocDeliverable,
        AdhocLibraryDeliverables = AdhocDeliverable,
        /// <summary>An ad hoc deliverable of this project only, removed together with its subtask.</summary>
        ADHOC_DELIVERABLE = 13,
        ADHOC_DELIVERABLE_NEW = ADHOC_DELIVERABLE,
        AdhocDeliverableSubtask = ADHOC_DELIVERABLE,
        /// <summary>The ad hoc node of the deliverable tree: all ad hoc library deliverables.</summary>
        AdHocDeliverableParentNode = 14,
        AdhocSubtaskLibDel = AdHocDeliverableParentNode,
        AddedAbove = 15,
        AdhocSubtaskLib = 16,
        AdhocSubtaskReq = 17,
        Deleted = 18,
        Library_SubTask = 19,
        NO_SUBTASK_ADHOC_EXISTING = 20,
        ProjectScopeDeliverables = 21,
        ProjectScopeSubTask = 22,
        SCOPE_HEADER_SELECT = 23,
        StandAloneAdHoc = 24,
        Standalone = 25,
        Template_Document = 26,
        Template_SubTask = 27,
        VZLT = 28,
        WBSDeliverableAll = 29,
        WBSDeliverableSubCat = 30,
        WBSDeliverableSubtask = 31,
        WBSSubtaskLib = 32,
        WBS_SUBTASK_LVL_TEXT = 33,
        ZERO_LEVEL_HEADER = 34,
        ZERO_LEVEL_TEXT = 35,
        ZERO_LEVEL_WBS_UPDATED = 36,
        ZLT = 37,
        ZLTSTASK = 38,
        ZLTTask = 39,
        empty = 40,
        zScopeItems = 41
    }

    /// <summary>
    /// Levels of the work breakdown as a subtask row's source: the catalogue's subtasks (Subtask,
    /// TaskLevel) carry the catalogue subtask source.
    /// </summary>
    public enum WBSComponentLevel
    {
        Subtask = ScopeItemSource.WBS_SUBTASK,
        TaskLevel = ScopeItemSource.WBS_SUBTASK,
        Task = 100,
        Deliverable = 101
    }
}
