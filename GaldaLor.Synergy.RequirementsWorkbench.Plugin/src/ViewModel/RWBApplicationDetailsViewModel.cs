/*
 * A view model for a requirement's detail panel that sets which Apply, Cancel and Revert buttons
 * are visible and raises events when they are used. The constructor stores the requirement, takes
 * a clone of it, sets the starting button visibility and creates the three commands. Each command
 * runs a private method that raises ApplyRevertChanges or CancelDetails, passing the clone.
 * Outside code calls ShowHideApplyRevertButtons to update the buttons when the edit state changes.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel {
  using GaldaLor.Synergy.Core.Aspects;
  using GaldaLor.Synergy.Core.Interfaces;
  using GaldaLor.Synergy.Core.ViewModelSupport;
  using GaldaLor.Synergy.Model.Things;
  using System.Windows;
  using System.Windows.Controls;
  using GaldaLor.Synergy.Common.Utility;

  [AutoNotifyPropertyChanged]
  public class RWBApplicationDetailsViewModel {
    #region Delegates

    public event ApplyRevertChangesDelegate ApplyRevertChanges;

    public event CancelDetailsDelegate CancelDetails;

    #endregion

    #region Fields

    private Requirement requirement;

    private bool isNewRequirement;

    /// <summary>
    /// Goes up by one on each Apply and is never reset, so after two Apply clicks a Revert still
    /// reports a count of 2 with apply set to false.
    /// </summary>
    private int applyButtonClickedCount;

    private Requirement appliedRequirement;

    #endregion

    #region Constructors

    public RWBApplicationDetailsViewModel(Requirement requirement, bool isNewRequirement) {
      this.requirement = requirement;
      this.isNewRequirement = isNewRequirement;
      // The clone is assigned only here, so listeners always get the requirement as it was when
      // the view model was built, not any later edits.
      this.appliedRequirement = ObjectCopier.Clone(requirement);
      this.ChangeButtonVisiiblity();
      this.AttachCommands();
    }

    #endregion

    #region Private Methods

    private void ChangeButtonVisiiblity() {
      // A new requirement starts with Apply and Cancel shown, while an existing one starts with
      // all three buttons collapsed.
      this.ApplyButtonVisibility = this.isNewRequirement ? Visibility.Visible : Visibility.Collapsed;
      this.CancelButtonVisibility = this.isNewRequirement ? Visibility.Visible : Visibility.Collapsed;
      this.RevertButtonVisibility = Visibility.Collapsed;
    }

    private void AttachCommands() {
      this.ApplyCommand = new ComposableCommand(this.Apply);
      this.CancelCommand = new ComposableCommand(this.Cancel);
      this.RevertCommand = new ComposableCommand(this.Revert);
    }

    #endregion

    #region Properties

    public Visibility IsVisible { get; set; }

    public UserControl CurrentApplicationView { get; set; }

    public Visibility ApplyButtonVisibility { get; private set; }

    public Visibility CancelButtonVisibility { get; private set; }

    public Visibility RevertButtonVisibility { get; private set; }

    public ComposableCommand ApplyCommand { get; private set; }

    public ComposableCommand CancelCommand { get; private set; }

    public ComposableCommand RevertCommand { get; private set; }

    #endregion

    #region Command Methods

    private void Apply() {
      applyButtonClickedCount++;
      // Cancel stays hidden after the first Apply unless ShowHideApplyRevertButtons is later
      // called with isNewRequirement set to true.
      CancelButtonVisibility = Visibility.Collapsed;
      ApplyRevert(true);
    }

    private void Cancel() {
      if (CancelDetails != null) {
        CancelDetails(appliedRequirement);
      }
    }

    private void Revert() {
      this.ApplyRevert(false);
    }

    #endregion

    #region Public Methods

    public void ApplyRevert(bool apply) {
      // With no subscribers, nothing is raised and the call does nothing.
      if (ApplyRevertChanges != null) {
        ApplyRevertChanges(appliedRequirement, apply, applyButtonClickedCount);
      }
    }

    public void ShowHideApplyRevertButtons(bool hasChanges, bool isNewRequirement) {
      this.isNewRequirement = isNewRequirement;
      // For example, an existing requirement with no changes gets Apply and Revert collapsed, and
      // Cancel keeps whatever visibility it already had.
      ApplyButtonVisibility = hasChanges || this.isNewRequirement ? Visibility.Visible : Visibility.Collapsed;
      if (this.isNewRequirement) {
        CancelButtonVisibility = Visibility.Visible;
      } else {
        // Only existing requirements change Revert here, so a new requirement's Revert button
        // keeps its current visibility.
        RevertButtonVisibility = hasChanges ? Visibility.Visible : Visibility.Collapsed;
      }
    }

    #endregion
  };

  #region Delegates

  public delegate void ApplyRevertChangesDelegate(Requirement appliedRequirement, bool apply, int updatedCount);

  public delegate void CancelDetailsDelegate(Requirement appliedRequirement);

  #endregion
}
