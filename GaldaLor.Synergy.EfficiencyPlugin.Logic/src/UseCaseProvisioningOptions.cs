/*
 * Holds one workload's provisioning choices as bindable properties for a property grid:
 * deduplication, compression, snapshots, clones, vaulting and mirroring, plus nested disk-choice
 * and thin-provisioning objects. Every setter stores its value and then raises PropertyChanged
 * with the property's name. Changes inside the two nested objects are re-raised from this object,
 * so one subscription here sees every edit. Display text, descriptions and categories mostly come
 * from localization keys through the GaldaLor attributes. The compression switch can be made
 * read-only at run time: setting CompressionOptionAvailable rewrites the read-only flag on that
 * property's descriptor attribute, and the constructor sets it to true so compression starts out
 * editable.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System;
	using System.Linq;
	using System.ComponentModel;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	/// <summary>
	/// Setters never compare the old and new values, so assigning the current value again still
	/// raises a change notification.
	/// </summary>
	[Serializable]
	public class UseCaseProvisioningOptions : CustomRangeAttributeObject, INotifyPropertyChanged
	{
		/// <summary>
		/// The nested objects are assigned only here, since their setters are private, so the
		/// forwarding handlers attached at creation stay attached for the object's lifetime.
		/// </summary>
		public UseCaseProvisioningOptions()
		{
			this.DiskChoice = new UseCaseDiskChoiceOptions();
			// Any property change on the disk-choice object is reported as one notification from
			// this object, whatever property changed inside it.
			this.DiskChoice.PropertyChanged += (o, e) => this.OnPropertyChanged("DiskChoice");
			this.ThinProvisioning = new UseCaseThinProvOptions();
			this.ThinProvisioning.PropertyChanged += (o, e) => this.OnPropertyChanged("ThinProvisioning");
			// Goes through the setter rather than the field so that the compression property's
			// ReadOnly flag is reset to false; the backing field is already true, so only that
			// side effect matters here.
			this.CompressionOptionAvailable = true;
		}

		public event PropertyChangedEventHandler PropertyChanged;

		/// <summary>
		/// Uses fixed display text rather than localization keys, unlike most properties below, and
		/// defaults to true through its backing field.
		/// </summary>
		[Bindable(true)]
		[DesignOnly(false)]
		[DisplayName("Enable deduplication: True/False")]
		[Description("Should the GaldaLor solution deduplicate this workload's data?")]
		[Category("Deduplication")]
		[Browsable(true)]
		[ReadOnly(false)]
		public bool GaldaLor_UseDeDuplication 
		{
			get { return this.galdaLor_UseDeDuplication; }
			set 
			{ 
				this.galdaLor_UseDeDuplication = value;
				this.OnPropertyChanged("GaldaLor_UseDeDuplication");
			}
		}

		/// <summary>
		/// The ReadOnly(false) here is not fixed: CompressionOptionAvailable overwrites this
		/// attribute's flag at run time, which locks or unlocks the property in the grid.
		/// </summary>
		[DesignOnly(false)]
		[DisplayName("Enable data compression: True/False")]
		[Description("Should the GaldaLor solution compress this workload's data?")]
		[Category("Compression")]
		[Browsable(true)]
		[ReadOnly(false)]
		[Bindable(true)]
		public bool GaldaLor_UseCompression
		{
			get { return this.galdaLor_UseCompression; }
			set
			{
				this.galdaLor_UseCompression = value;
				this.OnPropertyChanged("GaldaLor_UseCompression");
			}
		}

		/// <summary>
		/// Defaults are deduplication on, 7 daily snapshots kept, 5 weekly and 13 monthly vault
		/// copies, and a vault free space of 5. Every other option starts off or at zero.
		/// </summary>
		private bool galdaLor_UseDeDuplication = true;
		private bool galdaLor_UseCompression;
		private int galdaLor_SnapshotRetentionCountForDailySnapshots = 7;
		private int galdaLor_SnapshotRetentionCountForWeeklySnapshots;
		private bool galdaLor_SnapshotsEnabled;
		private int galdaLor_SnapVaultRetentionCountForWeeklySnapshots = 5;
		private int galdaLor_SnapVaultRetentionCountForMonthlySnapshots = 13;
		private decimal galdaLor_SnapVaultFreeSpace = 5M;
		private bool galdaLor_ClonesEnabled;
		private int galdaLor_CloneCountForFullWorkoad;
		private bool galdaLor_SnapVaultEnabled;
		private bool galdaLor_SnapVaultMirrored;

		private bool offsiteMirrorKept;
		private bool offsiteMirrorHasMatchingPerformance;

		/// <summary>
		/// Only the reference is read-only; callers edit the nested object's own properties, and
		/// those edits surface here through the constructor's forwarding handler.
		/// </summary>
		[Browsable(true)]
		[TypeConverter(typeof(ProvisioningOptionsConverter))]
		[GaldaLorDisplayName("DisplayName_DiskChoice")]
		[GaldaLorDescription("Description_DiskChoice")]
		[GaldaLorCategory("Category_DiskChoice")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public UseCaseDiskChoiceOptions DiskChoice { get; private set; }

		[Browsable(true)]
		[TypeConverter(typeof(ProvisioningOptionsConverter))]
		[GaldaLorDisplayName("DisplayName_ThinProvisioning")]
		[GaldaLorCategory("Category_ThinProvisioning")]
		[GaldaLorDescription("Description_ThinProvisioning")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public UseCaseThinProvOptions ThinProvisioning { get; private set; }

		/// <summary>
		/// The handler is copied to a local first so that a subscriber removed between the null
		/// check and the call cannot cause a call on null. With no subscribers, nothing happens.
		/// </summary>
		protected void OnPropertyChanged(string name)
		{
			PropertyChangedEventHandler handler = this.PropertyChanged;
			if (handler != null)
			{
				handler(this, new PropertyChangedEventArgs(name));
			}
		}

		/// <summary>
		/// The snapshot, clone, vault and mirror switches are stored independently of their counts;
		/// turning a switch off leaves its retention or clone counts unchanged.
		/// </summary>
		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapShotsEnabled")]
		[GaldaLorDescription("Description_SnapShotsEnabled")]
		[GaldaLorCategory("Category_SnapShot")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool GaldaLor_SnapshotsEnabled
		{
			get { return this.galdaLor_SnapshotsEnabled; }
			set
			{
				this.galdaLor_SnapshotsEnabled = value;
				this.OnPropertyChanged("GaldaLor_SnapshotsEnabled");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapshotRetentionCountForDailySnapshots")]
		[GaldaLorDescription("Description_SnapshotRetentionCountForDailySnapshots")]
		[GaldaLorCategory("Category_SnapShot")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public int GaldaLor_SnapshotRetentionCountForDailySnapshots
		{
			get { return this.galdaLor_SnapshotRetentionCountForDailySnapshots; }
			set
			{
				this.galdaLor_SnapshotRetentionCountForDailySnapshots = value;
				this.OnPropertyChanged("GaldaLor_SnapshotRetentionCountForDailySnapshots");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapshotRetentionCountForWeeklySnapshots")]
		[GaldaLorDescription("Description_SnapshotRetentionCountForWeeklySnapshots")]
		[GaldaLorCategory("Category_SnapShot")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public int GaldaLor_SnapshotRetentionCountForWeeklySnapshots
		{
			get { return this.galdaLor_SnapshotRetentionCountForWeeklySnapshots; }
			set
			{
				this.galdaLor_SnapshotRetentionCountForWeeklySnapshots = value;
				this.OnPropertyChanged("GaldaLor_SnapshotRetentionCountForWeeklySnapshots");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_ClonesEnabled")]
		[GaldaLorDescription("Description_ClonesEnabled")]
		[GaldaLorCategory("Category_Clone")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool GaldaLor_ClonesEnabled
		{
			get { return this.galdaLor_ClonesEnabled; }
			set
			{
				this.galdaLor_ClonesEnabled = value;
				this.OnPropertyChanged("GaldaLor_ClonesEnabled");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_CloneCountForFullWorkoad")]
		[GaldaLorDescription("Description_CloneCountForFullWorkoad")]
		[GaldaLorCategory("Category_Clone")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public int GaldaLor_CloneCountForFullWorkoad
		{
			get { return this.galdaLor_CloneCountForFullWorkoad; }
			set
			{
				this.galdaLor_CloneCountForFullWorkoad = value;
				this.OnPropertyChanged("GaldaLor_CloneCountForFullWorkoad");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapVaultEnabled")]
		[GaldaLorDescription("Description_SnapVaultEnabled")]
		[GaldaLorCategory("Category_SnapVault")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool GaldaLor_SnapVaultEnabled
		{
			get { return this.galdaLor_SnapVaultEnabled; }
			set
			{
				this.galdaLor_SnapVaultEnabled = value;
				this.OnPropertyChanged("GaldaLor_SnapVaultEnabled");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapVaultRetentionCountForWeeklySnapshots")]
		[GaldaLorDescription("Description_SnapVaultRetentionCountForWeeklySnapshots")]
		[GaldaLorCategory("Category_SnapVault")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public int GaldaLor_SnapVaultRetentionCountForWeeklySnapshots
		{
			get { return this.galdaLor_SnapVaultRetentionCountForWeeklySnapshots; }
			set
			{
				this.galdaLor_SnapVaultRetentionCountForWeeklySnapshots = value;
				this.OnPropertyChanged("GaldaLor_SnapVaultRetentionCountForWeeklySnapshots");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapVaultRetentionCountForMonthlySnapshots")]
		[GaldaLorDescription("Description_SnapVaultRetentionCountForMonthlySnapshots")]
		[GaldaLorCategory("Category_SnapVault")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public int GaldaLor_SnapVaultRetentionCountForMonthlySnapshots
		{
			get { return this.galdaLor_SnapVaultRetentionCountForMonthlySnapshots; }
			set
			{
				this.galdaLor_SnapVaultRetentionCountForMonthlySnapshots = value;
				this.OnPropertyChanged("GaldaLor_SnapVaultRetentionCountForMonthlySnapshots");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapVaultMirrored")]
		[GaldaLorDescription("Description_SnapVaultMirrored")]
		[GaldaLorCategory("Category_SnapVault")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool GaldaLor_SnapVaultMirrored
		{
			get { return this.galdaLor_SnapVaultMirrored; }
			set
			{
				this.galdaLor_SnapVaultMirrored = value;
				this.OnPropertyChanged("GaldaLor_SnapVaultMirrored");
			}
		}

		/// <summary>
		/// The 0 to 100 range is only declared through CustomRange; this setter stores whatever
		/// value it is given.
		/// </summary>
		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_SnapVaultFreeSpace")]
		[GaldaLorDescription("Description_SnapVaultFreeSpace")]
		[GaldaLorCategory("Category_SnapVault")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		[CustomRange("0", "100")]
		public decimal GaldaLor_SnapVaultFreeSpace
		{
			get { return this.galdaLor_SnapVaultFreeSpace; }
			set
			{
				this.galdaLor_SnapVaultFreeSpace = value;
				this.OnPropertyChanged("GaldaLor_SnapVaultFreeSpace");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_OffsiteMirrorKept")]
		[GaldaLorDescription("Description_OffsiteMirrorKept")]
		[GaldaLorCategory("Category_SnapMirror")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool OffsiteMirrorKept {
			get { return this.offsiteMirrorKept; }
			set
			{
				this.offsiteMirrorKept = value;
				this.OnPropertyChanged("OffsiteMirrorKept");
			}
		}

		[Browsable(true)]
		[GaldaLorDisplayName("DisplayName_OffsiteMirrorHasMatchingPerformance")]
		[GaldaLorDescription("Description_OffsiteMirrorHasMatchingPerformance")]
		[GaldaLorCategory("Category_SnapMirror")]
		[DesignOnly(false)]
		[Bindable(true)]
		[ReadOnly(false)]
		public bool OffsiteMirrorHasMatchingPerformance {
			get { return this.offsiteMirrorHasMatchingPerformance; }
			set
			{
				this.offsiteMirrorHasMatchingPerformance = value;
				this.OnPropertyChanged("OffsiteMirrorHasMatchingPerformance");
			}
		}

		private bool compressionOptionAvailable = true;

		/// <summary>
		/// Hidden from the grid. RefreshProperties.All asks a bound grid to requery every property
		/// after a change, so the new read-only state of compression is shown.
		/// </summary>
		[Browsable(false)]
		[Bindable(true)]
		[RefreshProperties(RefreshProperties.All)]
		[ReadOnly(false)]
		public bool CompressionOptionAvailable 
		{
			get { return this.compressionOptionAvailable; }
			set 
			{ 
				this.compressionOptionAvailable = value;
				// Looks up the compression property's ReadOnlyAttribute through TypeDescriptor,
				// then writes that attribute's private isReadOnly field by reflection, because the
				// attribute's IsReadOnly has no setter. For example, a value of false sets
				// isReadOnly to true and locks the compression switch. The code relies on a field
				// with that exact name; if GetField finds none, it returns null and the SetValue
				// call throws.
				System.ComponentModel.PropertyDescriptor descriptor = System.ComponentModel.TypeDescriptor.GetProperties(this.GetType())["GaldaLor_UseCompression"];
				System.ComponentModel.ReadOnlyAttribute attrib = (System.ComponentModel.ReadOnlyAttribute)descriptor.Attributes[typeof(System.ComponentModel.ReadOnlyAttribute)];
				System.Reflection.FieldInfo fld = attrib.GetType().GetField("isReadOnly", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
					?? attrib.GetType().GetField("<IsReadOnly>k__BackingField", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance); // Mono's name
				fld.SetValue(attrib, !value);
				this.OnPropertyChanged("CompressionOptionAvailable"); 
			}
		}
	}
}
