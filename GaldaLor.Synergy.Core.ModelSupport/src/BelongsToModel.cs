using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Reflection;
using PostSharp.Aspects;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// This very, very simple class should be the base for all domain objects used
	/// in our straightforward persistence concept.  It assigns a simple, globally-
	/// unique identifier to the object.  That's it.
	/// </summary>
	[Serializable]
	public class BelongsToModel : IHaveGloballyUniqueIdentifier, IHaveOnPropertyChangedMethod, INotifyPropertyChanged {
		#region Private properties
		private Guid identifier;
		private int hashCode;
		[NonSerialized] private IModel model;
		private AutoNotifyPropertyChangedAttribute automaticallyNotifiesPropertyChanged;
		#endregion
		
		#region Ctor
		public BelongsToModel() {
			InitializeAutoNotification();
			SetNewIdentifier ();
			ObserveSelfToPropagateModelMembership();
		}
		#endregion
		
		#region public interface
		public Guid Identifier { get { return identifier; }}
		void IHaveGloballyUniqueIdentifier.GetNewIdentifier () {
			SetNewIdentifier ();
			OnPropertyChanged ("Identifier");
		}
		private void SetNewIdentifier () {
			identifier = Guid.NewGuid();
			hashCode = identifier.GetHashCode();
		}
		
		[SuppressAutoNotification]
		public IModel Model {
			get { return model; }
			set {
				if (model == value) { return; }
				if (model == null) { AssignThisToModel (value); }
				else {
					RemoveThisFromModel ();
					if (value != null) { AssignThisToModel (value); }
				}
			}
		}
		
		private void AssignThisToModel (IModel value) { value.Add (this); model = value; PushMyModelToMyProperties (); }
		private void RemoveThisFromModel () { model.Remove (this); model = null; }
		
		public virtual void Delete () { if (model != null) { RemoveThisFromModel (); } }
		
		private void ObserveSelfToPropagateModelMembership () {
			((INotifyPropertyChanged)this).PropertyChanged += new PropertyChangedEventHandler (
				PropagateModelMembershipOnPropertyChanged);
		}
		
		// I do NOT like the implementation of this, and will figure out a better place for this
		// logic going forward.  I feel like I should save the old value onto the event and so forth,
		// and somehow get the old and new values, in case one is null.  This is ugly.  Beside.
		private void PropagateModelMembershipOnPropertyChanged (object sender, PropertyChangedEventArgs e) {
			
			PropertyInfo prop = sender.GetType().GetProperty (e.PropertyName);
			object targetCandidate = prop.GetValue (sender, null);
			
			if (targetCandidate is BelongsToModel) { PropagateModelMembership ((BelongsToModel) targetCandidate); }
		}
		
		private void PropagateModelMembership (BelongsToModel target) {
			if (Model == null) { PullModelFromTarget (target); }
			else { PushModelToTarget (target); }
		}
		
		private void PullModelFromTarget (BelongsToModel target) { if (target.Model != null) { Model = target.Model; } }
		
		private void PushModelToTarget (BelongsToModel target) {
			if (target.Model != null) {
				if (target.Model != Model) { throw new ModelPropagationException(); }
				return;
			}
			target.Model = Model;
			// This must be placed within the assignment code since it would otherwise loop
			// infinitely in our current recursion/observation scheme.
		}
		
		private void PushMyModelToMyProperties () {
			
			foreach (PropertyInfo info in GetType().GetProperties()) {
				if (typeof(BelongsToModel).IsAssignableFrom (info.PropertyType)) {
					BelongsToModel target = (BelongsToModel) info.GetValue (this, null);
					if (target != null) { PushModelToTarget (target); }
				}
			}
		}
		
		protected void ContractRequiresModelMembership () { }
		#endregion
		
		#region ToString and GetHashCode
		public override string ToString () {
			return String.Format ("{0} ({1})", GetType().ToString(), Identifier.ToString());
		}
		
		public override int GetHashCode () {
			return hashCode;
		}
		#endregion
		
		#region Utility method
		protected void OnPropertyChanged (string propertyName) {
			if (PropertyChanged != null) { PropertyChanged (this, new PropertyChangedEventArgs (propertyName)); }
		}
		#endregion
		
		#region INotifyPropertyChanged implementation
		void IHaveOnPropertyChangedMethod.OnPropertyChanged (string propertyName) {
			((IHaveOnPropertyChangedMethod)automaticallyNotifiesPropertyChanged).OnPropertyChanged (propertyName);
		}
		
		[field: NonSerialized]
		public event PropertyChangedEventHandler PropertyChanged;
		
		event PropertyChangedEventHandler INotifyPropertyChanged.PropertyChanged {
			add { PropertyChanged += value; }
			remove { PropertyChanged -= value; }
		}
		#endregion
		
		#region Initialization of aspects
		private void InitializeAutoNotification () {
			automaticallyNotifiesPropertyChanged = (AutoNotifyPropertyChangedAttribute) new AutoNotifyPropertyChangedAttribute().CreateInstance (new AdviceArgs (this));
			automaticallyNotifiesPropertyChanged.BaseOnPropertyChanged = OnPropertyChanged;
			automaticallyNotifiesPropertyChanged.RuntimeInitializeInstance();
		}
		
		protected virtual void InitializeAspects () {
			InitializeAutoNotification ();
		}
		
		[System.Runtime.Serialization.OnDeserializing]
		public void OnDeserializing (System.Runtime.Serialization.StreamingContext streamingContext) {
			InitializeAutoNotification ();
			ObserveSelfToPropagateModelMembership ();
		}
		#endregion
	}
}
