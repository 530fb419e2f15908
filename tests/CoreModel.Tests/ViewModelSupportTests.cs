/*
 * Tests of the view-model support: a command bound to a bool property, a command that only runs an
 * action, a dirty-state manager, and validation drawn from data annotations. The command tests use
 * SaveViewModel's woven notifications as the source of CanSave changes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using Xunit;

namespace CoreModel.Tests
{
    public class ViewModelSupportTests
    {
        /// <summary>
        /// IsValid, Error and the indexer all read their messages from these annotations.
        /// </summary>
        public class CustomerViewModel : BaseViewModel
        {
            [Required(ErrorMessage = "Name is required")]
            public string Name { get; set; }

            [StringLength(3, ErrorMessage = "Code too long")]
            public string Code { get; set; }
        }

        [Fact]
        public void Command_follows_its_watched_bool_property()
        {
            var viewModel = new SaveViewModel();
            var saves = 0;
            // The command watches CanSave on the view model. It starts out unable to execute
            // because CanSave is false.
            var command = new ComposableCommand(() => saves++, (INotifyPropertyChanged)viewModel, "CanSave");
            var changes = 0;
            command.CanExecuteChanged += (s, e) => changes++;
            Assert.False(command.CanExecute(null));

            viewModel.CanSave = true;
            viewModel.CanSave = true;
            command.Execute(null);

            Assert.True(command.CanExecute(null));
            // The command goes from false to true once, so the second write of true brings no
            // further CanExecuteChanged.
            Assert.Equal(1, changes);
            Assert.Equal(1, saves);
        }

        [Fact]
        public void Command_runs_its_action_whatever_the_parameter_and_takes_an_all_properties_notice()
        {
            object received = "unset";
            // The parameter-taking constructor hands Execute's argument to the action, and that
            // includes null.
            new ComposableCommand(p => received = p).Execute(null);
            Assert.Null(received);

            var viewModel = new SaveViewModel();
            var saves = 0;
            var command = new ComposableCommand(() => saves++, (INotifyPropertyChanged)viewModel, "CanSave");
            // The parameterless action runs whatever argument is given. The all-properties notice
            // (null name) that follows must neither throw nor run the action again.
            command.Execute("row");
            ((IHaveOnPropertyChangedMethod)viewModel).OnPropertyChanged(null);
            Assert.Equal(1, saves);
        }

        [Fact]
        public void Dirty_state_reports_only_real_changes()
        {
            IManageDirtyState state = new ManagesDirtyState();
            var reported = new List<bool>();
            state.DirtyStateChanged += (s, e) => reported.Add(e.IsDirty);

            // Repeated Set and Clear calls change nothing, so only one true and one false are
            // reported.
            state.Set();
            state.Set();
            Assert.True(state.IsDirty);
            state.Clear();
            state.Clear();

            Assert.Equal(new[] { true, false }, reported);
        }

        [Fact]
        public void Validation_messages_come_from_the_annotations()
        {
            // Name stays null, which fails Required. Code has 4 characters against a limit of 3.
            var viewModel = new CustomerViewModel { Code = "ABCD" };

            Assert.False(viewModel.IsValid);
            Assert.Contains("Name is required", viewModel.Error);
            Assert.Equal("Code too long", viewModel["Code"]);
            viewModel.Name = "Acme";
            // Once a property is valid, the indexer returns null for it.
            Assert.Null(viewModel["Name"]);
        }
    }
}
