/*
 * Wraps one Project model for the portfolio list: the constructor builds scenario and attachment
 * view models from the model and creates the commands, and the properties read and write the
 * model's name, customer, selection and expansion state. Selecting, expanding and collapsing feed
 * into each other, and a selection change first runs DoesExistUnsavedProjects, which can veto it.
 * Most commands do not act directly but send a Mediator message, passing this view model where the
 * receiver needs the project. Scenario and attachment additions keep the model and the observable
 * collections in step and raise the count properties.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using System.Collections.ObjectModel;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using System.Windows;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Core.ViewModelSupport;
using System.Windows.Input;
using System.Windows.Controls;
using GaldaLor.Synergy.Resources;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using GaldaLor.Synergy.Plugin.Interfaces;
using PostSharp;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
  /// <summary>
  /// The PostSharp aspect supplies change notification, and Post.Cast reaches its OnPropertyChanged
  /// so that derived, setter-less properties can be raised by hand.
  /// </summary>
  [AutoNotifyPropertyChanged]
  public class ProjectViewModel
  {
    /// <summary>
    /// Single source of truth for name, customer, selection and expansion; the view model keeps no
    /// copies of these.
    /// </summary>
    readonly Project project;
    ProjectsListViewModel.Mode mode;
    /// <summary>
    /// Owner list, used for the pending-edit dictionary, the selected project and the size text.
    /// </summary>
    ProjectsListViewModel projectListViewModel;
    string expandCollapseProjectText;
    BitmapImage expandCollapseImage;
    bool isClicked;
    ScenarioViewModel selectedScenarioView;
    AttachmentViewModel selectedAttachmentView;
    ObservableCollection<ScenarioViewModel> scenarios;
    ObservableCollection<AttachmentViewModel> attachments;
    ComposableCommand deleteCommand;
    ComposableCommand openAddScenarioDialog;
    ComposableCommand openAddAttachmentDialog;
    ComposableCommand scenarioListView_MouseDoubleClick;
    ComposableCommand scenarioListView_GotFocus;
    ComposableCommand openExportProjectDialog;
    ComposableCommand openImportProjectDialog;
    ComposableCommand expandCollpaseProject;
    ComposableCommand attachmentListView_MouseDoubleClick;

    public ProjectViewModel(Project project, ICollectPlugins pluginCollector, ProjectsListViewModel projectListViewModel)
    {
      this.project = project;
      this.projectListViewModel = projectListViewModel;
      // Child view models are built once from the model; later changes go through the Add and
      // Remove methods so both sides stay aligned.
      Scenarios = new ObservableCollection<ScenarioViewModel>(
            from model in this.project.Scenarios
            select new ScenarioViewModel(model, this, pluginCollector));
      Attachments = new ObservableCollection<AttachmentViewModel>(
            from model in this.project.Attachments
            select new AttachmentViewModel(model, this));
      AttachCommands();
    }

    void AttachCommands()
    {
      DeleteCommand = new ComposableCommand(DeleteButtonPressed);
      OpenAddScenarioDialog = new ComposableCommand(OpenAddScenarioDialogCommand);
      OpenAddAttachmentDialog = new ComposableCommand(OpenAddAttachmentDialogCommand);
      ScenarioListView_MouseDoubleClick = new ComposableCommand(OnScenarioListView_MouseDoubleClick);
      ScenarioListView_GotFocus = new ComposableCommand(OnScenarioListView_GotFocus);
      OpenExportProjectDialog = new ComposableCommand(OpenExportProjectDialogCommand);
      ExpandCollpaseProject = new ComposableCommand(ExpandCollpaseProjectCommand);
      AttachmentListView_MouseDoubleClick = new ComposableCommand(OnAttachmentListView_MouseDoubleClick);
    }

    public string GUID
    { get { return project.GUID; } }

    public Project Project
    { get { return project; } }

    public string Name
    {
      get { return project.Name; }
      set { project.Name = value;
            // The shortened display text depends on Name, so its notification is raised here.
            Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("ChangedProjectName");
          }
    }

    public string ChangedProjectName
    {
      get
      {
        // A 45-character name shows as its first 38 characters plus "...", 41 characters in all.
        if (project.Name.Length <= 38)
          return project.Name;
        return project.Name.Substring(0, 38) + "...";
      }
    }

    public string BusinessName
    { get { return project.CustomerName; }
      set { project.CustomerName = value;
            Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("ChangedBusinessName");
          }
    }

    public string ChangedBusinessName
    {
      get
      {
        // A missing customer name displays as empty; longer than 60 characters is cut to 60 plus
        // "...".
        if (project.CustomerName != null)
        {
          if (project.CustomerName.Length <= 60)
            return project.CustomerName;
          return project.CustomerName.Substring(0, 60) + "...";
        }
        else
          return string.Empty;
      }
    }

    public ProjectsListViewModel.Mode Mode
    { get { return mode; } set { mode = value; } }

    public string NoOfScenarios
    {
      get
      {
        // Formats the count for display, e.g. three scenarios give "(3)".
        return "(" + Scenarios.Count().ToString() + ")";
      }
    }

    public string NoOfAttachments
    {
      get
      {
        return "(" + Attachments.Count().ToString() + ")";
      }
    }

    public bool IsSelected
    {
      set
      {
        // The requested value is recorded even when nothing changes, and its negation is what the
        // unsaved-edits check receives.
        IsClicked = value;
        if (project.IsSelected == value)
          return;
        // True means the user cancelled or a save failed, so the selection stays as it was.
        bool result = DoesExistUnsavedProjects(!IsClicked);
        if (result == true)
          return;
        // The model is updated before expanding so that the IsExpanded setter's own IsSelected =
        // true finds the value already set and returns at once, ending the mutual call.
        project.IsSelected = value;
        if (IsSelected == true)
        {
          IsExpanded = true;
          projectListViewModel.SelectedProjectView = this;
        }
        else
        {
          // Deselecting leaves the project's expansion unchanged but clears child selection and
          // collapses every scenario.
          DeselectAndCollapseScenarios();
          DeselectAttachments();
        }
      }
      get { return project.IsSelected; }
    }

    public string ProjectSize
    {
      // Comes from the list view model, so every project shows the same value.
      get { return projectListViewModel.SelectedProjectSize; }
    }

    public bool IsExpanded
    {
      get { return project.IsExpanded; }
      set
      {
        if (project.IsExpanded == value)
          return;
        project.IsExpanded = value;
        if (IsExpanded)
        {
          // Expanding also selects the project, which can bring up the unsaved-edits prompt.
          IsSelected = true;
          // The label and icon name the action the button will perform next, so an expanded
          // project offers "Collapse Project".
          ExpandCollapseProjectText = "Collapse Project";
          ExpandCollapseImage = CommonIcons.ExpandIcon16x16 as BitmapImage;
        }
        else
        {
          ExpandCollapseProjectText = "Expand Project";
          ExpandCollapseImage = CommonIcons.CollapseIcon16x16 as BitmapImage;
          DeselectAndCollapseScenarios();
        }
      }
    }

    public string ExpandCollapseProjectText
    {
      get { return expandCollapseProjectText; }
      set { expandCollapseProjectText = value; }
    }

    public BitmapImage ExpandCollapseImage
    {
      get { return expandCollapseImage; }
      set { expandCollapseImage = value; }
    }

    public bool IsClicked
    {
      get { return isClicked; }
      set { isClicked = value; }
    }

    internal AddProjectViewModel AddProjectViewModel { get; set; }

    /// <summary>
    /// Only the first entry of ChangedFields is examined, and only if its change set is non-empty;
    /// with no pending edits the result is false and nothing is shown.
    /// </summary>
    public bool DoesExistUnsavedProjects(bool isSelected)
    {
      bool result = false;
      if ((projectListViewModel.ChangedFields.Count > 0) && (projectListViewModel.ChangedFields.ElementAt(0).Value.Count > 0))
      {
        var projectViewModel = projectListViewModel.ChangedFields.ElementAt(0).Key;
        if (projectViewModel != null)
        {
          var response = MessageBox.Show(Application.Current.MainWindow, string.Format(Properties.Resources.ProjectSaveQuestion, projectViewModel.Name), Properties.Resources.SaveProjectConfirmationMsgBoxHeading, System.Windows.MessageBoxButton.YesNoCancel);
          // Cancel keeps the edited project selected and leaves its pending changes in place.
          if (response == System.Windows.MessageBoxResult.Cancel)
          {
            // To ensure that the project is still selected.
            if (projectViewModel.ProjectViewModel != null)
              projectViewModel.ProjectViewModel.Project.IsSelected = true;

            result = true;
          }
          else
          {
            if (response == System.Windows.MessageBoxResult.Yes)
            {
              // Saving requires both a name and a customer name; otherwise the user is told and
              // the change is blocked, with ChangedFields kept.
              if (!(string.IsNullOrEmpty(projectViewModel.Name) || string.IsNullOrEmpty(projectViewModel.BusinessName)))
                projectViewModel.AddEditButtonPressed(isSelected);
              else
              {
                MessageBox.Show(Application.Current.MainWindow, Properties.Resources.ProjectMandatoryFieldMissingMsg, Properties.Resources.ProjectMandatoryFieldMissingHeading, MessageBoxButton.OK);
                if (projectViewModel.ProjectViewModel != null)
                  projectViewModel.ProjectViewModel.Project.IsSelected = true;
                result = true;
                return result;
              }

            }
            else
            {
              // Answering No discards the pending edits.
              projectViewModel.CancelButtonPressed();
            }

            // Reached after a save or a discard; clearing the dictionary means the prompt will not
            // appear again for the same edits.
            projectListViewModel.ChangedFields.Clear();
          }
        }
      }
      return result;
    }

    private void DeselectAndCollapseScenarios()
    {
      // Every scenario is deselected first, then all are collapsed.
      foreach (ScenarioViewModel svm in Scenarios)
      {
        svm.IsSelected = false;
      }

      // ToList iterates a snapshot of the collection.
      Scenarios.ToList().ForEach(delegate(ScenarioViewModel svm)
        {
          svm.IsExpanded = false;
        });
    }

    private void DeselectAttachments()
    {
      foreach (AttachmentViewModel avm in Attachments)
      {
        avm.IsSelected = false;
      }
    }

    public ScenarioViewModel SelectedScenarioView
    {
      get { return selectedScenarioView; }
      set
      {
        selectedScenarioView = value;
      }
    }

    public AttachmentViewModel SelectedAttachmentView
    {
      get { return selectedAttachmentView; }
      set
      {
        selectedAttachmentView = value;
      }
    }

    public ObservableCollection<ScenarioViewModel> Scenarios
    {
      get { return scenarios; }

      private set { scenarios = value; }
    }

    public ObservableCollection<AttachmentViewModel> Attachments
    {
      get { return attachments; }

      private set { attachments = value; }
    }

    public ComposableCommand DeleteCommand
    {
      get { return deleteCommand; }
      private set { deleteCommand = value; }
    }

    public ComposableCommand OpenAddScenarioDialog
    {
      get { return openAddScenarioDialog; }
      private set { openAddScenarioDialog = value; }
    }

    public ComposableCommand OpenAddAttachmentDialog
    {
      get { return openAddAttachmentDialog; }
      private set { openAddAttachmentDialog = value; }
    }

    public ComposableCommand ScenarioListView_MouseDoubleClick
    {
      get { return scenarioListView_MouseDoubleClick; }
      private set
      {
        scenarioListView_MouseDoubleClick = value;
      }
    }

    public ComposableCommand ScenarioListView_GotFocus
    {
      get { return scenarioListView_GotFocus; }
      private set
      {
        scenarioListView_GotFocus = value;
      }
    }

    public ComposableCommand OpenExportProjectDialog
    {
      get { return openExportProjectDialog; }
      private set { openExportProjectDialog = value; }
    }

    public ComposableCommand OpenImportProjectDialog
    {
      get { return openImportProjectDialog; }
      private set { openImportProjectDialog = value; }
    }

    public ComposableCommand ExpandCollpaseProject
    {
      get { return expandCollpaseProject; }
      private set { expandCollpaseProject = value; }
    }

    public ComposableCommand AttachmentListView_MouseDoubleClick
    {
      get { return attachmentListView_MouseDoubleClick; }
      private set { attachmentListView_MouseDoubleClick = value; }
    }


    public void AddScenarioViewModel(ScenarioViewModel scenarioViewModel)
    {
      // The unique name is computed against the parent project's scenarios before the new one is
      // added, so it never clashes with itself.
      var duplicateScenarioName = CreateNewScenarioName(scenarioViewModel.Name, scenarioViewModel.ParentViewModel.Project, 1);
      if (scenarioViewModel.ParentViewModel.Scenarios.Count() > 0)
      {
        // Only the first selected scenario is cleared, so the new scenario becomes the sole
        // selection when it is selected below.
        if (scenarioViewModel.ParentViewModel.Scenarios.Where(s => s.IsSelected).Count() > 0)
          scenarioViewModel.ParentViewModel.Scenarios.Where(s => s.IsSelected).FirstOrDefault().IsSelected = false;
      }
      scenarioViewModel.Scenario.Name = duplicateScenarioName;
      // The model is updated before the observable collection, so handlers of the collection
      // change see the scenario already in the project.
      project.AddScenario(scenarioViewModel.Scenario);
      Scenarios.Add(scenarioViewModel);
      scenarioViewModel.IsSelected = true;
      // The count text is derived, so it is raised explicitly.
      Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("NoOfScenarios");
    }

    /// <summary>
    /// Removes the view model first and then the model scenario.
    /// </summary>
    public void RemoveScenarioViewModel(ScenarioViewModel scenarioViewModel)
    {
      Scenarios.Remove(scenarioViewModel);
      project.RemoveScenario(scenarioViewModel.Scenario);
    }

    public void AddAttachmentViewModel(AttachmentViewModel attachmentViewModel)
    {
      // Same order as for scenarios: model, collection, selection, then count notification.
      project.AddAttachment(attachmentViewModel.Attachment);
      Attachments.Add(attachmentViewModel);
      attachmentViewModel.IsSelected = true;
      Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("NoOfAttachments");
    }

    public void RemoveAttachmentViewModel(AttachmentViewModel attachmentViewModel)
    {
      Attachments.Remove(attachmentViewModel);
      project.RemoveAttachment(attachmentViewModel.Attachment);
    }

    public void DeleteButtonPressed()
    {
      // Selecting first runs the unsaved-edits prompt and makes this the list's selected project;
      // the deletion message is sent whatever the answer.
      IsSelected = true;
      Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectDeleted, this);
    }

    public void OpenExportProjectDialogCommand()
    {
      // Carries no payload, unlike the add-dialog messages, which pass this project.
      Mediator.Instance.NotifyColleagues(ViewModelMessages.ExportProject, null);
    }

    void OpenAddScenarioDialogCommand()
    {
      Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddScenarioDialogBox, this);
    }

    void OpenAddAttachmentDialogCommand()
    {
      Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddAttachmentDialogBox, this);
    }

    void OnScenarioListView_MouseDoubleClick()
    {
      Mediator.Instance.NotifyColleagues(ViewModelMessages.LoadScenario, null);
    }

    void OnScenarioListView_GotFocus()
    {
      // Focusing the scenario list selects the owning project, with the same unsaved-edits check
      // as a click.
      IsSelected = true;
    }

    /// <summary>
    /// Names are compared without regard to case, so "Base" clashes with "base"; count is 1 on the
    /// first call.
    /// </summary>
    public string CreateNewScenarioName(string scenarioName, Project project, int count)
    {
      ScenarioMetadata scenarioExist = project.Scenarios.Where(s => s.Name.ToLower() == scenarioName.ToLower()).FirstOrDefault();

      if (scenarioExist != null)
      {
        // On a clash the name is rebuilt from Util.GetIndex plus "(count)", and the rebuilt name
        // is checked again with count increased, so a second clash gets "(2)", a third "(3)",
        // until no match remains.
        scenarioName = Util.GetIndex(scenarioName) + "(" + count + ")";
        scenarioName = CreateNewScenarioName(scenarioName, project, ++count);
      }

      return scenarioName;
    }

    void ExpandCollpaseProjectCommand()
    {
      // Reads the model state so that the toggle always inverts the current value, and the
      // IsExpanded setter does the rest.
      bool isExpanded = project.IsExpanded;
      IsExpanded = !isExpanded;
    }

    void OnAttachmentListView_MouseDoubleClick()
    {
      // Opens only the first selected attachment, and does nothing when none is selected.
      var attachmentViewModel = Attachments.Where(s => s.IsSelected).FirstOrDefault();

      if (attachmentViewModel != null)
        attachmentViewModel.OpenAttacement();
    }
  }
}
