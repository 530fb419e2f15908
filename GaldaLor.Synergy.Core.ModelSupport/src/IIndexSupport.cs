using System;

namespace GaldaLor.Synergy.Core.ModelSupport {
	public interface IMaintainIndex {
		void Add (object member);
		bool Remove (object member);
		void Reconsider (object member);
		void ReconsiderAll ();
		bool Matches (object member);
		void Clear ();
		bool Contains (object member);
		int Count { get; }
	}

	/// <summary>
	/// Any model can implement this interface to hold registrations for indexes it
	/// declares.
	/// </summary>
	public interface IHandleIndexRegistrations {
		Lazy<INotifiableCollection<T>> DeclareIndex<T> (object declarer, Predicate<T> criterion);
	}

	/// <summary>
	/// Exchange points between models and global IOCs in a shell.  At creation of
	/// a new model, it can look up IWantToRegisterIndexes objects and send registration objects
	/// to them, and at teardown of the model/shell, it can remove those same IWantToRegisterIndexes
	/// instances from the global comms object.<br/>
	/// </summary>
	public interface IWantToRegisterIndexes {
		void DeclareIndexes (IHandleIndexRegistrations registry);
	}
}
