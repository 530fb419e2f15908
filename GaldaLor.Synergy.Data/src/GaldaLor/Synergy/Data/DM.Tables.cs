/*
 * The catalogue DataSet DM: its 28 typed tables, their columns, the 28 named relations that DM.cs
 * binds in InitVars, three vendor relations and the two of the embedded shelves. Tables and rows follow the typed DataSet
 * generator's naming (DriveDataTable, DriveRow, GetBoundShelfDriveRows, BoundShelfDriveRow.DriveRow...),
 * with only the members callers use.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

#endregion

namespace GaldaLor.Synergy.Data
{
	public partial class DM : DataSet
	{
		/// <summary>
		/// Each relation as "name parentTable.column childTable.column". The CardSlotPreferences
		/// relations bind SysConfigCardSlot, which holds the card slot preferences; the last three,
		/// from the older copy of the catalogue, give the vendor of families, groups and drives.
		/// </summary>
		static readonly string[] relations =
		{
			"FK_Shelf_PlatformModel Shelf.ShelfId PlatformModel.EmbeddedShelfId",
			"FK_Drive_BoundShelfDrive Drive.DriveId BoundShelfDrive.DriveId",
			"FK_OperatingSystemRelease_CardSlotPreferences OperatingSystemRelease.OSId SysConfigCardSlot.OSId",
			"FK_PlatformModel_CardSlotPreferences PlatformModel.PlatformModelId SysConfigCardSlot.PlatformModelId",
			"FK_OperatingSystemRelease_BoundPlatformOSCard OperatingSystemRelease.OSId BoundPlatformOSCard.OSId",
			"FK_PlatformModel_BoundPlatformOSCard PlatformModel.PlatformModelId BoundPlatformOSCard.PlatformModelId",
			"FK_CardCategory_BoundPlatformOSCard CardCategory.CardCategoryId BoundPlatformOSCard.CardCategoryId",
			"FK_Card_BoundPlatformOSCard Card.CardId BoundPlatformOSCard.CardId",
			"OperatingSystemFamily_OperatingSystemRelease OperatingSystemFamily.FamilyId OperatingSystemRelease.FamilyId",
			"PlatformGroup_PlatformFamily PlatformGroup.PlatformGroupId PlatformFamily.PlatformGroupId",
			"PlatformFamily_Platform PlatformFamily.PlatformFamilyId PlatformModel.PlatformFamilyId",
			"FK_BoundPlatformOS_OS OperatingSystemRelease.OSId BoundPlatformOS.OSId",
			"PlatformModel_BoundPlatformOS PlatformModel.PlatformModelId BoundPlatformOS.PlatformModelId",
			"FK_BoundPlatformShelfLimit_BoundPlatform BoundPlatformOS.BoundPlatformOSId BoundPlatformOSShelf.BoundPlatformOSId",
			"FK_BoundPlatformDriveLimit_BoundPlatform BoundPlatformOS.BoundPlatformOSId BoundPlatformOSDrive.BoundPlatformOSId",
			"FK_BoundPlatformDriveLimit_Drive Drive.DriveId BoundPlatformOSDrive.DriveId",
			"FK_BoundPlatformShelfLimit_Shelf Shelf.ShelfId BoundPlatformOSShelf.ShelfId",
			"FK_BoundShelf_Shelf Shelf.ShelfId BoundShelfDrive.ShelfId",
			"FK_EnvProductType_EnvProductConfig EnvProductType.EnvProductTypeId EnvProductConfig.EnvProductTypeId",
			"FK_EnvProductConfig_EnvProductConfigPowerSpecs EnvProductConfig.EnvProductConfigId EnvProductConfigPowerSpecs.EnvProductConfigId",
			"EnvProductConfig_BoundEnvPlatformConfig EnvProductConfig.EnvProductConfigId BoundEnvPlatformConfig.EnvProductConfigId",
			"PlatformModel_BoundEnvPlatformConfig PlatformModel.PlatformModelId BoundEnvPlatformConfig.PlatformModelId",
			"Drive_BoundEnvEmbeddedPlatform Drive.DriveId BoundEnvEmbeddedPlatform.DriveId",
			"EnvProductConfig_BoundEnvEmbeddedPlatform EnvProductConfig.EnvProductConfigId BoundEnvEmbeddedPlatform.EnvProductConfigId",
			"PlatformModel_BoundEnvEmbeddedPlatform PlatformModel.PlatformModelId BoundEnvEmbeddedPlatform.PlatformModelId",
			"EnvProductConfig_BoundEnvShelfDrive EnvProductConfig.EnvProductConfigId BoundEnvShelfDrive.EnvProductConfigId",
			"Drive_BoundEnvShelfDrive Drive.DriveId BoundEnvShelfDrive.DriveId",
			"Shelf_BoundEnvShelfDrive Shelf.ShelfId BoundEnvShelfDrive.ShelfId",
			"Vendor_OperatingSystemFamily Vendor.VendorId OperatingSystemFamily.VendorId",
			"Vendor_PlatformGroup Vendor.VendorId PlatformGroup.VendorId",
			"FK_drive_Vendor Vendor.VendorId Drive.VendorId",
			"PlatformModel_EmbeddedPlatformShelfDetail PlatformModel.PlatformModelId EmbeddedPlatformShelfDetail.PlatformModelId",
			"FK_BoundEmbeddedPlatform_Shelfs Shelf.ShelfId EmbeddedPlatformShelfDetail.ShelfId",
		};

		/// <summary>
		/// One field per table the constructor adds, except EmbeddedPlatformShelfDetail, which has
		/// neither field nor property here and is reached through Tables or
		/// PlatformModelRow.GetEmbeddedPlatformShelfDetailRows. The properties below return these
		/// fields as they stand, so a table reads as whatever InitVars left in its field.
		/// </summary>
		private VendorDataTable tableVendor;
		private OperatingSystemReleaseDataTable tableOperatingSystemRelease;
		private OperatingSystemFamilyDataTable tableOperatingSystemFamily;
		private PlatformGroupDataTable tablePlatformGroup;
		private PlatformFamilyDataTable tablePlatformFamily;
		private PlatformModelDataTable tablePlatformModel;
		private BoundPlatformOSDataTable tableBoundPlatformOS;
		private BoundPlatformOSShelfDataTable tableBoundPlatformOSShelf;
		private BoundPlatformOSDriveDataTable tableBoundPlatformOSDrive;
		private DriveDataTable tableDrive;
		private ShelfDataTable tableShelf;
		private BoundShelfDriveDataTable tableBoundShelfDrive;
		private SwitchDataTable tableSwitch;
		private SDSCardModelDataTable tableSDSCardModel;
		private SwitchModuleDataTable tableSwitchModule;
		private SysConfigCardDataTable tableSysConfigCard;
		private SysConfigCardSlotDataTable tableSysConfigCardSlot;
		private EnvProductTypeDataTable tableEnvProductType;
		private EnvCabinetConfigDataTable tableEnvCabinetConfig;
		private EnvProductConfigPowerSpecsDataTable tableEnvProductConfigPowerSpecs;
		private EnvProductConfigDataTable tableEnvProductConfig;
		private BoundPlatformOSCardDataTable tableBoundPlatformOSCard;
		private CardDataTable tableCard;
		private CardCategoryDataTable tableCardCategory;
		private BoundEnvEmbeddedPlatformDataTable tableBoundEnvEmbeddedPlatform;
		private BoundEnvPlatformConfigDataTable tableBoundEnvPlatformConfig;
		private BoundEnvShelfDriveDataTable tableBoundEnvShelfDrive;

		/// <summary>
		/// One field for each of the first 28 entries of relations, named after the entry with a
		/// relation prefix. The row classes below look relations up by name through Parent and
		/// Children and read none of these fields. The three vendor relations and the two
		/// embedded-shelf relations have no field.
		/// </summary>
		private DataRelation relationFK_Shelf_PlatformModel, relationFK_Drive_BoundShelfDrive,
			relationFK_OperatingSystemRelease_CardSlotPreferences, relationFK_PlatformModel_CardSlotPreferences,
			relationFK_OperatingSystemRelease_BoundPlatformOSCard, relationFK_PlatformModel_BoundPlatformOSCard,
			relationFK_CardCategory_BoundPlatformOSCard, relationFK_Card_BoundPlatformOSCard,
			relationOperatingSystemFamily_OperatingSystemRelease, relationPlatformGroup_PlatformFamily,
			relationPlatformFamily_Platform, relationFK_BoundPlatformOS_OS, relationPlatformModel_BoundPlatformOS,
			relationFK_BoundPlatformShelfLimit_BoundPlatform, relationFK_BoundPlatformDriveLimit_BoundPlatform,
			relationFK_BoundPlatformDriveLimit_Drive, relationFK_BoundPlatformShelfLimit_Shelf,
			relationFK_BoundShelf_Shelf, relationFK_EnvProductType_EnvProductConfig,
			relationFK_EnvProductConfig_EnvProductConfigPowerSpecs, relationEnvProductConfig_BoundEnvPlatformConfig,
			relationPlatformModel_BoundEnvPlatformConfig, relationDrive_BoundEnvEmbeddedPlatform,
			relationEnvProductConfig_BoundEnvEmbeddedPlatform, relationPlatformModel_BoundEnvEmbeddedPlatform,
			relationEnvProductConfig_BoundEnvShelfDrive, relationDrive_BoundEnvShelfDrive,
			relationShelf_BoundEnvShelfDrive;

		/// <summary>
		/// Builds the empty schema in three ordered steps. Tables come first, because each relation
		/// finds its tables by name in Tables. Relations follow, then InitVars. If the relation
		/// loop ran before AddRange, Tables[name] would return null and the Columns lookup would
		/// throw NullReferenceException.
		/// </summary>
		public DM()
		{
			// The DataSet name is the root element name that WriteXml writes and ReadXml expects.
			DataSetName = "DM";
			// The order here fixes each table's index in Tables. Each table class builds its own
			// columns, and its primary key from its first column, in its parameterless
			// constructor.
			Tables.AddRange(new DataTable[]
			{
				new VendorDataTable(),
				new OperatingSystemReleaseDataTable(),
				new OperatingSystemFamilyDataTable(),
				new PlatformGroupDataTable(),
				new PlatformFamilyDataTable(),
				new PlatformModelDataTable(),
				new BoundPlatformOSDataTable(),
				new BoundPlatformOSShelfDataTable(),
				new BoundPlatformOSDriveDataTable(),
				new DriveDataTable(),
				new ShelfDataTable(),
				new BoundShelfDriveDataTable(),
				new SwitchDataTable(),
				new SDSCardModelDataTable(),
				new SwitchModuleDataTable(),
				new SysConfigCardDataTable(),
				new SysConfigCardSlotDataTable(),
				new EnvProductTypeDataTable(),
				new EnvCabinetConfigDataTable(),
				new EnvProductConfigPowerSpecsDataTable(),
				new EnvProductConfigDataTable(),
				new BoundPlatformOSCardDataTable(),
				new CardDataTable(),
				new CardCategoryDataTable(),
				new BoundEnvEmbeddedPlatformDataTable(),
				new BoundEnvPlatformConfigDataTable(),
				new BoundEnvShelfDriveDataTable(),
				new EmbeddedPlatformShelfDetailDataTable(),
			});
			// Each entry becomes one DataRelation. Names must differ, since
			// DataRelationCollection.Add throws DuplicateNameException on a repeated name.
			foreach (var relation in relations)
			{
				// Splitting on both space and dot gives five parts: "FK_drive_Vendor
				// Vendor.VendorId Drive.VendorId" becomes FK_drive_Vendor, Vendor, VendorId,
				// Drive, VendorId. A name, table or column containing a space or dot would shift
				// the parts that follow.
				var parts = relation.Split(' ', '.');
				// The parent column comes first, then the child. The final false skips creating
				// constraints, so no unique or foreign key constraint is added: a child whose key
				// has no parent loads without error, and its Parent accessor returns null. The two
				// columns must still have the same type (both Int32 in every entry), or Add
				// throws.
				Relations.Add(parts[0], Tables[parts[1]].Columns[parts[2]], Tables[parts[3]].Columns[parts[4]], false);
			}
			// Runs last, so every table and relation it may bind already exists.
			InitVars();
		}

		/// <summary>
		/// Each property returns its field with no lookup.
		/// </summary>
		public VendorDataTable Vendor => tableVendor;
		public OperatingSystemReleaseDataTable OperatingSystemRelease => tableOperatingSystemRelease;
		public OperatingSystemFamilyDataTable OperatingSystemFamily => tableOperatingSystemFamily;
		public PlatformGroupDataTable PlatformGroup => tablePlatformGroup;
		public PlatformFamilyDataTable PlatformFamily => tablePlatformFamily;
		public PlatformModelDataTable PlatformModel => tablePlatformModel;
		public BoundPlatformOSDataTable BoundPlatformOS => tableBoundPlatformOS;
		public BoundPlatformOSShelfDataTable BoundPlatformOSShelf => tableBoundPlatformOSShelf;
		public BoundPlatformOSDriveDataTable BoundPlatformOSDrive => tableBoundPlatformOSDrive;
		public DriveDataTable Drive => tableDrive;
		public ShelfDataTable Shelf => tableShelf;
		public BoundShelfDriveDataTable BoundShelfDrive => tableBoundShelfDrive;
		public SwitchDataTable Switch => tableSwitch;
		public SDSCardModelDataTable SDSCardModel => tableSDSCardModel;
		public SwitchModuleDataTable SwitchModule => tableSwitchModule;
		public SysConfigCardDataTable SysConfigCard => tableSysConfigCard;
		public SysConfigCardSlotDataTable SysConfigCardSlot => tableSysConfigCardSlot;
		public EnvProductTypeDataTable EnvProductType => tableEnvProductType;
		public EnvCabinetConfigDataTable EnvCabinetConfig => tableEnvCabinetConfig;
		public EnvProductConfigPowerSpecsDataTable EnvProductConfigPowerSpecs => tableEnvProductConfigPowerSpecs;
		public EnvProductConfigDataTable EnvProductConfig => tableEnvProductConfig;
		public BoundPlatformOSCardDataTable BoundPlatformOSCard => tableBoundPlatformOSCard;
		public CardDataTable Card => tableCard;
		public CardCategoryDataTable CardCategory => tableCardCategory;
		public BoundEnvEmbeddedPlatformDataTable BoundEnvEmbeddedPlatform => tableBoundEnvEmbeddedPlatform;
		public BoundEnvPlatformConfigDataTable BoundEnvPlatformConfig => tableBoundEnvPlatformConfig;
		public BoundEnvShelfDriveDataTable BoundEnvShelfDrive => tableBoundEnvShelfDrive;

		/// <summary>
		/// Vendors, keyed by VendorId, are parents of operating system families, platform groups
		/// and drives through the three vendor relations. The string indexer scans rows in order
		/// and returns the first whose Name matches exactly. A row with a null Name reached before
		/// the match throws StrongTypingException from Get.
		/// </summary>
		public class VendorDataTable : CatalogueTable<VendorRow>
		{
			/// <summary>
			/// Columns are written as "Name:Type", where Type is a System type name, and a bare
			/// name makes a String column. The first column becomes the primary key. This
			/// constructor pattern recurs in every table class below.
			/// </summary>
			public VendorDataTable() : base("Vendor", "VendorId:Int32 Name") { }
			/// <summary>
			/// Used when reading from XML: only the table name is kept here, and the columns and
			/// rows arrive with the later Merge. Every table class below has the same internal
			/// constructor.
			/// </summary>
			internal VendorDataTable(DataTable table) : base(table) { }

			/// <summary>
			/// The vendor of that name; DatabaseException when there is none.
			/// </summary>
			public VendorRow this[string name] =>
				this.FirstOrDefault(v => v.Name == name) ?? throw new DatabaseException("Vendor not found", new KeyNotFoundException(name));
		}

		/// <summary>
		/// Name is read through Get, which throws StrongTypingException on a null column, so
		/// callers test IsNameNull first when a vendor may lack a name.
		/// </summary>
		public class VendorRow : CatalogueRow
		{
			internal VendorRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
			/// <summary>
			/// Children returns a new array on each call, and an empty one when this table has no
			/// child relation of that name. Platforms and OperatingSystemReleases below are rebuilt
			/// from these arrays on every read. ToDictionary throws ArgumentException when two of
			/// the vendor's models share a name, or two releases share family name and version.
			/// </summary>
			public OperatingSystemFamilyRow[] GetOperatingSystemFamilyRows() => Children<OperatingSystemFamilyRow>("Vendor_OperatingSystemFamily");
			/// <summary>
			/// Platforms reaches models only downward, through this vendor's groups and their
			/// families. A model whose PlatformFamilyId matches no family row is left out.
			/// </summary>
			public PlatformGroupRow[] GetPlatformGroupRows() => Children<PlatformGroupRow>("Vendor_PlatformGroup");

			/// <summary>
			/// The vendor's platform models by name.
			/// </summary>
			public Dictionary<string, PlatformModelRow> Platforms =>
				GetPlatformGroupRows().SelectMany(g => g.GetPlatformFamilyRows()).SelectMany(f => f.GetPlatformModelRows()).ToDictionary(m => m.Name);

			/// <summary>
			/// The vendor's operating system releases, keyed "Family Version" ("ONTAP 7.3.1").
			/// </summary>
			public Dictionary<string, OperatingSystemReleaseRow> OperatingSystemReleases =>
				GetOperatingSystemFamilyRows().SelectMany(f => f.GetOperatingSystemReleaseRows()).ToDictionary(r => r.OperatingSystemFamilyRow.Name + " " + r.Version);
		}

		/// <summary>
		/// Releases keyed by OSId, each linked to its family through FamilyId.
		/// </summary>
		public class OperatingSystemReleaseDataTable : CatalogueTable<OperatingSystemReleaseRow>
		{
			/// <summary>
			/// Version is stored as text and compared as text, so "8.1" and "8.1.0" count as
			/// different releases for FindByFamilyAndVersion.
			/// </summary>
			public OperatingSystemReleaseDataTable() : base("OperatingSystemRelease", "OSId:Int32 FamilyId:Int32 Version") { }
			internal OperatingSystemReleaseDataTable(DataTable table) : base(table) { }

			/// <summary>
			/// The release of that version in the family of that name ("ONTAP", "7.3.1"); null
			/// when there is none.
			/// </summary>
			public OperatingSystemReleaseRow FindByFamilyAndVersion(string family, string version)
			{
				// The version is tested first, and && short-circuits, so the family row is fetched
				// only for rows of that version. Both comparisons are exact and case-sensitive. If
				// a row has the right version but its FamilyId matches no family row,
				// OperatingSystemFamilyRow is null and reading its Name throws
				// NullReferenceException.
				return this.FirstOrDefault(r => r.Version == version && r.OperatingSystemFamilyRow.Name == family);
			}
		}

		/// <summary>
		/// Its Version text decides which aggregate types GetSupportedAggregateTypes reports.
		/// ExtendsBoundPlatformOSRow checks that list before it reads a 64-bit limit.
		/// </summary>
		public class OperatingSystemReleaseRow : CatalogueRow
		{
			internal OperatingSystemReleaseRow(DataRowBuilder builder) : base(builder) { }

			public int OSId => Get<int>("OSId");
			/// <summary>
			/// Version has no null test, so a row without a version throws StrongTypingException
			/// here. It also throws during FindByFamilyAndVersion's scan whenever that row is
			/// reached.
			/// </summary>
			public string Version => Get<string>("Version");
			/// <summary>
			/// Null when FamilyId matches no family row, since the relations carry no foreign key
			/// constraint.
			/// </summary>
			public OperatingSystemFamilyRow OperatingSystemFamilyRow => Parent<OperatingSystemFamilyRow>("OperatingSystemFamily_OperatingSystemRelease");
			/// <summary>
			/// Platforms below keys these bindings by model name through each binding's
			/// PlatformModelRow. A binding with no model row throws NullReferenceException, and two
			/// bindings to one model name throw ArgumentException.
			/// </summary>
			public BoundPlatformOSRow[] GetBoundPlatformOSRows() => Children<BoundPlatformOSRow>("FK_BoundPlatformOS_OS");

			/// <summary>
			/// The platform bindings of this release by model name.
			/// </summary>
			public Dictionary<string, BoundPlatformOSRow> Platforms => GetBoundPlatformOSRows().ToDictionary(b => b.PlatformModelRow.Name);
		}

		/// <summary>
		/// Families keyed by FamilyId. Name is the text that FindByFamilyAndVersion and
		/// VendorRow.OperatingSystemReleases match and key on.
		/// </summary>
		public class OperatingSystemFamilyDataTable : CatalogueTable<OperatingSystemFamilyRow>
		{
			public OperatingSystemFamilyDataTable() : base("OperatingSystemFamily", "FamilyId:Int32 VendorId:Int32 Name") { }
			internal OperatingSystemFamilyDataTable(DataTable table) : base(table) { }
		}

		public class OperatingSystemFamilyRow : CatalogueRow
		{
			internal OperatingSystemFamilyRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
			public OperatingSystemReleaseRow[] GetOperatingSystemReleaseRows() => Children<OperatingSystemReleaseRow>("OperatingSystemFamily_OperatingSystemRelease");
			/// <summary>
			/// The parent comes through Vendor_OperatingSystemFamily, one of the three vendor
			/// relations that have no relation field.
			/// </summary>
			public VendorRow VendorRow => Parent<VendorRow>("Vendor_OperatingSystemFamily");
		}

		/// <summary>
		/// Groups sit between vendor and family. Vendor, group, family and model form the chain
		/// that PlatformModelRow.VendorRow climbs.
		/// </summary>
		public class PlatformGroupDataTable : CatalogueTable<PlatformGroupRow>
		{
			public PlatformGroupDataTable() : base("PlatformGroup", "PlatformGroupId:Int32 VendorId:Int32 Name") { }
			internal PlatformGroupDataTable(DataTable table) : base(table) { }
		}

		public class PlatformGroupRow : CatalogueRow
		{
			internal PlatformGroupRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
			public PlatformFamilyRow[] GetPlatformFamilyRows() => Children<PlatformFamilyRow>("PlatformGroup_PlatformFamily");
			public VendorRow VendorRow => Parent<VendorRow>("Vendor_PlatformGroup");
		}

		/// <summary>
		/// Families keyed by PlatformFamilyId, each under a group by PlatformGroupId.
		/// </summary>
		public class PlatformFamilyDataTable : CatalogueTable<PlatformFamilyRow>
		{
			public PlatformFamilyDataTable() : base("PlatformFamily", "PlatformFamilyId:Int32 PlatformGroupId:Int32 Name") { }
			internal PlatformFamilyDataTable(DataTable table) : base(table) { }
		}

		public class PlatformFamilyRow : CatalogueRow
		{
			internal PlatformFamilyRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
			public PlatformGroupRow PlatformGroupRow => Parent<PlatformGroupRow>("PlatformGroup_PlatformFamily");
			/// <summary>
			/// The family's models come through PlatformFamily_Platform, in row order.
			/// </summary>
			public PlatformModelRow[] GetPlatformModelRows() => Children<PlatformModelRow>("PlatformFamily_Platform");
		}

		/// <summary>
		/// Platform models keyed by PlatformModelId. The string indexer scans rows in order for an
		/// exact Name. When none matches, it throws DatabaseException wrapping a
		/// KeyNotFoundException that carries the name.
		/// </summary>
		public class PlatformModelDataTable : CatalogueTable<PlatformModelRow>
		{
			/// <summary>
			/// IsClustered, IsHighAvailability and SDS_IsEnabled carry no type, so they are
			/// strings, and the finder below matches IsClustered against "yes" or "no". Get unboxes
			/// to the accessor's type, so each accessor's type must match its column's type
			/// exactly. Declaring MinRootVolume_GiB as Int32 here would make its decimal accessor
			/// throw InvalidCastException.
			/// </summary>
			public PlatformModelDataTable() : base("PlatformModel", "PlatformModelId:Int32 PlatformFamilyId:Int32 EmbeddedShelfId:Int32 Name IsClustered IsHighAvailability ControllerCountPerChassis:Int32 ChassisCount:Int32 MinRootVolume_GiB:Decimal EthernetPortCount:Int32 FCPortCount:Int32 SASPortCount:Int32 PCISlotCount:Int32 SDS_IsEnabled SDS_SingleEnclosureCluster:Int32 RackUnits:Decimal EOA:DateTime MaxEmbeddedDriveCount:Int32") { }
			internal PlatformModelDataTable(DataTable table) : base(table) { }

			/// <summary>
			/// The model of that name; DatabaseException when there is none.
			/// </summary>
			public PlatformModelRow this[string name] =>
				this.FirstOrDefault(m => m.Name == name) ?? throw new DatabaseException("Platform model not found", new KeyNotFoundException(name));

			/// <summary>
			/// The model whose name starts with the system's model name, whose IsClustered ("yes"
			/// or "no") matches the system's, and whose name ends in "-EXP" exactly when the
			/// system has an I/O expansion module; null when none does.
			/// </summary>
			public PlatformModelRow FindModelConsideringWhetherSystemIsClustered(string model, bool isClustered, bool hasIOExpansionModule = false)
			{
				// Only these lowercase texts match, since == on strings is an ordinal,
				// case-sensitive comparison.
				var clustered = isClustered ? "yes" : "no";
				// All three tests must pass. StartsWith is a prefix test: for model "X20" with
				// isClustered true and no module, rows "X20" (yes) and "X200" (yes) both qualify,
				// and SingleOrDefault throws InvalidOperationException. A row "X20-EXP" fails the
				// suffix test. Name is read first, so a null Name throws StrongTypingException
				// before IsClustered is read.
				return this.SingleOrDefault(p => p.Name.StartsWith(model) && p.IsClustered == clustered && p.Name.EndsWith("-EXP") == hasIOExpansionModule);
			}
		}

		/// <summary>
		/// One platform model. Its parents are its family and, through EmbeddedShelfId, its
		/// embedded shelf. Its children are release bindings, environmental bindings and embedded
		/// shelf details.
		/// </summary>
		public class PlatformModelRow : CatalogueRow
		{
			internal PlatformModelRow(DataRowBuilder builder) : base(builder) { }

			public int PlatformModelId => Get<int>("PlatformModelId");
			/// <summary>
			/// EmbeddedShelfId may be null. Test IsEmbeddedShelfIdNull first, since reading a null
			/// throws StrongTypingException.
			/// </summary>
			public int EmbeddedShelfId => Get<int>("EmbeddedShelfId");
			public bool IsEmbeddedShelfIdNull() => IsNull("EmbeddedShelfId");
			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
			public string IsClustered => Get<string>("IsClustered");
			public string IsHighAvailability => Get<string>("IsHighAvailability");
			public int ControllerCountPerChassis => Get<int>("ControllerCountPerChassis");
			public int ChassisCount => Get<int>("ChassisCount");
			public decimal MinRootVolume_GiB => Get<decimal>("MinRootVolume_GiB");
			/// <summary>
			/// EthernetPortCount has no null test of its own. DecodesPlatformPortInformation calls
			/// IsNull("EthernetPortCount") and uses 0 in its place, as it does with the FC and SAS
			/// tests below.
			/// </summary>
			public int EthernetPortCount => Get<int>("EthernetPortCount");
			public int FCPortCount => Get<int>("FCPortCount");
			public bool IsFCPortCountNull() => IsNull("FCPortCount");
			public int SASPortCount => Get<int>("SASPortCount");
			public bool IsSASPortCountNull() => IsNull("SASPortCount");
			public int PCISlotCount => Get<int>("PCISlotCount");
			public string SDS_IsEnabled => Get<string>("SDS_IsEnabled");
			public bool IsSDS_IsEnabledNull() => IsNull("SDS_IsEnabled");
			public int SDS_SingleEnclosureCluster => Get<int>("SDS_SingleEnclosureCluster");
			public bool IsSDS_SingleEnclosureClusterNull() => IsNull("SDS_SingleEnclosureCluster");
			public decimal RackUnits => Get<decimal>("RackUnits");
			public bool IsRackUnitsNull() => IsNull("RackUnits");
			/// <summary>
			/// IsPastKnownEndOfAvailability below compares this with DateTime.Now, the local clock,
			/// and treats a null EOA as not past.
			/// </summary>
			public DateTime EOA => Get<DateTime>("EOA");
			public bool IsEOANull() => IsNull("EOA");
			public int MaxEmbeddedDriveCount => Get<int>("MaxEmbeddedDriveCount");
			public bool IsMaxEmbeddedDriveCountNull() => IsNull("MaxEmbeddedDriveCount");
			/// <summary>
			/// The embedded shelf comes through FK_Shelf_PlatformModel, matched by EmbeddedShelfId.
			/// It is null when no Shelf row has that id.
			/// </summary>
			public ShelfRow ShelfRow => Parent<ShelfRow>("FK_Shelf_PlatformModel");
			public PlatformFamilyRow PlatformFamilyRow => Parent<PlatformFamilyRow>("PlatformFamily_Platform");
			public BoundPlatformOSRow[] GetBoundPlatformOSRows() => Children<BoundPlatformOSRow>("PlatformModel_BoundPlatformOS");
			public BoundEnvPlatformConfigRow[] GetBoundEnvPlatformConfigRows() => Children<BoundEnvPlatformConfigRow>("PlatformModel_BoundEnvPlatformConfig");
			public BoundEnvEmbeddedPlatformRow[] GetBoundEnvEmbeddedPlatformRows() => Children<BoundEnvEmbeddedPlatformRow>("PlatformModel_BoundEnvEmbeddedPlatform");
			/// <summary>
			/// Comes through PlatformModel_EmbeddedPlatformShelfDetail, one of the two relations
			/// with no relation field. Each detail row's ShelfRow gives one embedded shelf.
			/// </summary>
			public EmbeddedPlatformShelfDetailRow[] GetEmbeddedPlatformShelfDetailRows() => Children<EmbeddedPlatformShelfDetailRow>("PlatformModel_EmbeddedPlatformShelfDetail");

			/// <summary>
			/// Climbs from family to group to vendor. A missing family or group row leaves a null
			/// midway, and this throws NullReferenceException. VersionedSelves below keys bindings
			/// by release Version alone, so bindings to two releases of equal version in different
			/// families throw ArgumentException.
			/// </summary>
			public VendorRow VendorRow => PlatformFamilyRow.PlatformGroupRow.VendorRow;

			/// <summary>
			/// The model's bindings by operating system release version.
			/// </summary>
			public Dictionary<string, BoundPlatformOSRow> VersionedSelves => GetBoundPlatformOSRows().ToDictionary(b => b.OperatingSystemReleaseRow.Version);

			/// <summary>
			/// True when the model has an end-of-availability date that has passed.
			/// </summary>
			public bool IsPastKnownEndOfAvailability() => !IsEOANull() && EOA < DateTime.Now;
		}

		/// <summary>
		/// Bindings of one platform model to one release, keyed by BoundPlatformOSId, holding the
		/// limits that apply to that pair.
		/// </summary>
		public class BoundPlatformOSDataTable : CatalogueTable<BoundPlatformOSRow>
		{
			/// <summary>
			/// Version and PlatformModel are text copies kept beside OSId and PlatformModelId. The
			/// parent accessors below match on the ids through the relations, not on these texts.
			/// </summary>
			public BoundPlatformOSDataTable() : base("BoundPlatformOS", "BoundPlatformOSId:Int32 OSId:Int32 PlatformModelId:Int32 Version PlatformModel MaxDriveCount:Int32 MaxRawCapacity_GB:Decimal MaxExtDiskShelves:Int32 MaxLunCount:Int32 MaxFCDriveCount:Int32 MaxSASDriveCount:Int32 MaxSATADriveCount:Int32 MaxSSDDriveCount:Int32 MaxAggrSize32bit_TB:Decimal MaxAggrSize64bit_TB:Decimal MinRootVolume_GiB:Decimal") { }
			internal BoundPlatformOSDataTable(DataTable table) : base(table) { }
		}

		public class BoundPlatformOSRow : CatalogueRow
		{
			internal BoundPlatformOSRow(DataRowBuilder builder) : base(builder) { }

			public int BoundPlatformOSId => Get<int>("BoundPlatformOSId");
			public int OSId => Get<int>("OSId");
			public int PlatformModelId => Get<int>("PlatformModelId");
			public string Version => Get<string>("Version");
			public string PlatformModel => Get<string>("PlatformModel");
			public int MaxDriveCount => Get<int>("MaxDriveCount");
			/// <summary>
			/// Limits with an Is...Null test may be null. MaxLunCount, MinRootVolume_GiB and the
			/// four per-type drive counts have no test, so a null there throws
			/// StrongTypingException.
			/// </summary>
			public bool IsMaxDriveCountNull() => IsNull("MaxDriveCount");
			public decimal MaxRawCapacity_GB => Get<decimal>("MaxRawCapacity_GB");
			public bool IsMaxRawCapacity_GBNull() => IsNull("MaxRawCapacity_GB");
			public int MaxExtDiskShelves => Get<int>("MaxExtDiskShelves");
			public bool IsMaxExtDiskShelvesNull() => IsNull("MaxExtDiskShelves");
			public int MaxLunCount => Get<int>("MaxLunCount");
			public int MaxFCDriveCount => Get<int>("MaxFCDriveCount");
			public int MaxSASDriveCount => Get<int>("MaxSASDriveCount");
			public int MaxSATADriveCount => Get<int>("MaxSATADriveCount");
			public int MaxSSDDriveCount => Get<int>("MaxSSDDriveCount");
			/// <summary>
			/// GetAggregateSizeLimitByType wraps these decimals as TiB without conversion, so a
			/// stored 16 reads as 16 TiB. A null limit throws StrongTypingException there.
			/// </summary>
			public decimal MaxAggrSize32bit_TB => Get<decimal>("MaxAggrSize32bit_TB");
			public bool IsMaxAggrSize32bit_TBNull() => IsNull("MaxAggrSize32bit_TB");
			public decimal MaxAggrSize64bit_TB => Get<decimal>("MaxAggrSize64bit_TB");
			public bool IsMaxAggrSize64bit_TBNull() => IsNull("MaxAggrSize64bit_TB");
			public decimal MinRootVolume_GiB => Get<decimal>("MinRootVolume_GiB");
			/// <summary>
			/// The release comes through FK_BoundPlatformOS_OS, matched on OSId. It is null when no
			/// release has that id.
			/// </summary>
			public OperatingSystemReleaseRow OperatingSystemReleaseRow => Parent<OperatingSystemReleaseRow>("FK_BoundPlatformOS_OS");
			public PlatformModelRow PlatformModelRow => Parent<PlatformModelRow>("PlatformModel_BoundPlatformOS");
			public BoundPlatformOSShelfRow[] GetBoundPlatformOSShelfRows() => Children<BoundPlatformOSShelfRow>("FK_BoundPlatformShelfLimit_BoundPlatform");
			public BoundPlatformOSDriveRow[] GetBoundPlatformOSDriveRows() => Children<BoundPlatformOSDriveRow>("FK_BoundPlatformDriveLimit_BoundPlatform");

			/// <summary>
			/// Performs the same relation lookup as OperatingSystemReleaseRow on every read, and
			/// keeps no value between reads.
			/// </summary>
			public OperatingSystemReleaseRow CachedOperatingSystemRelease => OperatingSystemReleaseRow;
		}

		/// <summary>
		/// Per-binding shelf limits: MaxShelfCount shelves of one ShelfId under one binding.
		/// </summary>
		public class BoundPlatformOSShelfDataTable : CatalogueTable<BoundPlatformOSShelfRow>
		{
			public BoundPlatformOSShelfDataTable() : base("BoundPlatformOSShelf", "BoundPlatformOSShelfId:Int32 BoundPlatformOSId:Int32 ShelfId:Int32 MaxShelfCount:Int32") { }
			internal BoundPlatformOSShelfDataTable(DataTable table) : base(table) { }
		}

		public class BoundPlatformOSShelfRow : CatalogueRow
		{
			internal BoundPlatformOSShelfRow(DataRowBuilder builder) : base(builder) { }

			public int BoundPlatformOSId => Get<int>("BoundPlatformOSId");
			public int ShelfId => Get<int>("ShelfId");
			public int MaxShelfCount => Get<int>("MaxShelfCount");
			public BoundPlatformOSRow BoundPlatformOSRow => Parent<BoundPlatformOSRow>("FK_BoundPlatformShelfLimit_BoundPlatform");
			public ShelfRow ShelfRow => Parent<ShelfRow>("FK_BoundPlatformShelfLimit_Shelf");

			/// <summary>
			/// Returns BoundPlatformOSRow, looked up again on each read.
			/// </summary>
			public BoundPlatformOSRow CachedBoundPlatformOS => BoundPlatformOSRow;
		}

		/// <summary>
		/// Per-binding drive limits: MaxDrives drives of one DriveId under one binding.
		/// </summary>
		public class BoundPlatformOSDriveDataTable : CatalogueTable<BoundPlatformOSDriveRow>
		{
			public BoundPlatformOSDriveDataTable() : base("BoundPlatformOSDrive", "BoundPlatformOSDriveId:Int32 BoundPlatformOSId:Int32 DriveId:Int32 MaxDrives:Int32") { }
			internal BoundPlatformOSDriveDataTable(DataTable table) : base(table) { }
		}

		public class BoundPlatformOSDriveRow : CatalogueRow
		{
			internal BoundPlatformOSDriveRow(DataRowBuilder builder) : base(builder) { }

			public int BoundPlatformOSId => Get<int>("BoundPlatformOSId");
			public int DriveId => Get<int>("DriveId");
			public int MaxDrives => Get<int>("MaxDrives");
			public BoundPlatformOSRow BoundPlatformOSRow => Parent<BoundPlatformOSRow>("FK_BoundPlatformDriveLimit_BoundPlatform");
			public DriveRow DriveRow => Parent<DriveRow>("FK_BoundPlatformDriveLimit_Drive");
		}

		/// <summary>
		/// Drives keyed by DriveId, each under a vendor through FK_drive_Vendor.
		/// </summary>
		public class DriveDataTable : CatalogueTable<DriveRow>
		{
			/// <summary>
			/// Capacities are decimals in the units their names give (GB, KiB). DriveType is text,
			/// and DriveSpeed is a decimal.
			/// </summary>
			public DriveDataTable() : base("Drive", "DriveId:Int32 VendorId:Int32 PartNumber PartDescription DriveType MarketingCapacity_GB:Decimal RightSizedCapacity_KiB:Decimal HighPhysCapacity_KiB:Decimal DriveSpeed:Decimal EOA:DateTime SDS_DriveName SDS_ONTAPSize_GB:Decimal SDS_VisioString SDS_IsEnabled") { }
			internal DriveDataTable(DataTable table) : base(table) { }
		}

		public class DriveRow : CatalogueRow
		{
			internal DriveRow(DataRowBuilder builder) : base(builder) { }

			public int DriveId => Get<int>("DriveId");
			public string PartNumber => Get<string>("PartNumber");
			public string PartDescription => Get<string>("PartDescription");
			public string DriveType => Get<string>("DriveType");
			public bool IsDriveTypeNull() => IsNull("DriveType");
			public decimal MarketingCapacity_GB => Get<decimal>("MarketingCapacity_GB");
			public decimal RightSizedCapacity_KiB => Get<decimal>("RightSizedCapacity_KiB");
			public decimal HighPhysCapacity_KiB => Get<decimal>("HighPhysCapacity_KiB");
			/// <summary>
			/// DeterminesDriveRandomReadPerformance casts this to int, dropping any fraction. A
			/// value of 15 maps to 190 reads and 10 maps to 100, while 7.2 becomes 7 and falls to
			/// the default of 40.
			/// </summary>
			public decimal DriveSpeed => Get<decimal>("DriveSpeed");
			public DateTime EOA => Get<DateTime>("EOA");
			public bool IsEOANull() => IsNull("EOA");
			public string SDS_DriveName => Get<string>("SDS_DriveName");
			public bool IsSDS_DriveNameNull() => IsNull("SDS_DriveName");
			public decimal SDS_ONTAPSize_GB => Get<decimal>("SDS_ONTAPSize_GB");
			public string SDS_VisioString => Get<string>("SDS_VisioString");
			public bool IsSDS_VisioStringNull() => IsNull("SDS_VisioString");
			public string SDS_IsEnabled => Get<string>("SDS_IsEnabled");
			public bool IsSDS_IsEnabledNull() => IsNull("SDS_IsEnabled");
			/// <summary>
			/// Each Get...Rows accessor returns a fresh array of child rows, which is empty when no
			/// child matches.
			/// </summary>
			public BoundShelfDriveRow[] GetBoundShelfDriveRows() => Children<BoundShelfDriveRow>("FK_Drive_BoundShelfDrive");
			public BoundPlatformOSDriveRow[] GetBoundPlatformOSDriveRows() => Children<BoundPlatformOSDriveRow>("FK_BoundPlatformDriveLimit_Drive");
			public BoundEnvEmbeddedPlatformRow[] GetBoundEnvEmbeddedPlatformRows() => Children<BoundEnvEmbeddedPlatformRow>("Drive_BoundEnvEmbeddedPlatform");
			public BoundEnvShelfDriveRow[] GetBoundEnvShelfDriveRows() => Children<BoundEnvShelfDriveRow>("Drive_BoundEnvShelfDrive");
			public VendorRow VendorRow => Parent<VendorRow>("FK_drive_Vendor");

			/// <summary>
			/// True when the drive has an end-of-availability date that has passed.
			/// </summary>
			public bool IsPastKnownEndOfAvailability() => !IsEOANull() && EOA < DateTime.Now;
		}

		/// <summary>
		/// Shelves keyed by ShelfId.
		/// </summary>
		public class ShelfDataTable : CatalogueTable<ShelfRow>
		{
			public ShelfDataTable() : base("Shelf", "ShelfId:Int32 ShelfName PartNumber PartDescription DriveSlotCount:Int32 MinDriveCount:Int32 RackUnits:Decimal EOA:DateTime") { }
			internal ShelfDataTable(DataTable table) : base(table) { }

			/// <summary>
			/// Rows.Find searches the primary key, which the public constructor sets to ShelfId. It
			/// returns null when no row has that id.
			/// </summary>
			public ShelfRow FindByShelfId(int shelfId) => (ShelfRow) Rows.Find(shelfId);

			/// <summary>
			/// Scans rows in order, and the first exact name wins; the result is null when none
			/// matches. A row with a null ShelfName throws StrongTypingException when the scan
			/// reaches it.
			/// </summary>
			public ShelfRow FindByShelfName(string shelfName) => this.FirstOrDefault(s => s.ShelfName == shelfName);
		}

		public class ShelfRow : CatalogueRow
		{
			internal ShelfRow(DataRowBuilder builder) : base(builder) { }

			public int ShelfId => Get<int>("ShelfId");
			public string ShelfName => Get<string>("ShelfName");
			public string PartNumber => Get<string>("PartNumber");
			public string PartDescription => Get<string>("PartDescription");
			/// <summary>
			/// DriveSlotCount has no null test, while MinDriveCount may be null.
			/// </summary>
			public int DriveSlotCount => Get<int>("DriveSlotCount");
			public int MinDriveCount => Get<int>("MinDriveCount");
			public bool IsMinDriveCountNull() => IsNull("MinDriveCount");
			public decimal RackUnits => Get<decimal>("RackUnits");
			public bool IsRackUnitsNull() => IsNull("RackUnits");
			public DateTime EOA => Get<DateTime>("EOA");
			public bool IsEOANull() => IsNull("EOA");
			public BoundPlatformOSShelfRow[] GetBoundPlatformOSShelfRows() => Children<BoundPlatformOSShelfRow>("FK_BoundPlatformShelfLimit_Shelf");
			public BoundShelfDriveRow[] GetBoundShelfDriveRows() => Children<BoundShelfDriveRow>("FK_BoundShelf_Shelf");
			public BoundEnvShelfDriveRow[] GetBoundEnvShelfDriveRows() => Children<BoundEnvShelfDriveRow>("Shelf_BoundEnvShelfDrive");

			/// <summary>
			/// Calls GetBoundPlatformOSShelfRows, so each read builds a new array.
			/// </summary>
			public BoundPlatformOSShelfRow[] CachedBoundPlatformOSShelfRows => GetBoundPlatformOSShelfRows();
		}

		/// <summary>
		/// Which drives each shelf takes, one row per shelf and drive pair, with the shelf name
		/// copied as text.
		/// </summary>
		public class BoundShelfDriveDataTable : CatalogueTable<BoundShelfDriveRow>
		{
			public BoundShelfDriveDataTable() : base("BoundShelfDrive", "BoundShelfDriveId:Int32 ShelfId:Int32 DriveId:Int32 ShelfName") { }
			internal BoundShelfDriveDataTable(DataTable table) : base(table) { }
		}

		public class BoundShelfDriveRow : CatalogueRow
		{
			internal BoundShelfDriveRow(DataRowBuilder builder) : base(builder) { }

			public int ShelfId => Get<int>("ShelfId");
			public int DriveId => Get<int>("DriveId");
			public string ShelfName => Get<string>("ShelfName");
			public DriveRow DriveRow => Parent<DriveRow>("FK_Drive_BoundShelfDrive");
			public ShelfRow ShelfRow => Parent<ShelfRow>("FK_BoundShelf_Shelf");
		}

		/// <summary>
		/// The shelves built into a platform model's chassis (internal drives).
		/// </summary>
		public class EmbeddedPlatformShelfDetailDataTable : CatalogueTable<EmbeddedPlatformShelfDetailRow>
		{
			/// <summary>
			/// BoundEmbeddedPlatformId, the first column, is the key. PlatformModelId and ShelfId
			/// link the row to its model and its shelf.
			/// </summary>
			public EmbeddedPlatformShelfDetailDataTable() : base("EmbeddedPlatformShelfDetail", "BoundEmbeddedPlatformId:Int32 PlatformModelId:Int32 ShelfId:Int32") { }
			internal EmbeddedPlatformShelfDetailDataTable(DataTable table) : base(table) { }
		}

		public class EmbeddedPlatformShelfDetailRow : CatalogueRow
		{
			internal EmbeddedPlatformShelfDetailRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// The shelf comes through FK_BoundEmbeddedPlatform_Shelfs. The row has no accessor for
			/// its model, which reaches it from the model's side.
			/// </summary>
			public ShelfRow ShelfRow => Parent<ShelfRow>("FK_BoundEmbeddedPlatform_Shelfs");
		}

		/// <summary>
		/// Switches keyed by SwitchId. Manufacturer and SupportFMC are plain text, and only
		/// SupportFMC has a null test.
		/// </summary>
		public class SwitchDataTable : CatalogueTable<SwitchRow>
		{
			public SwitchDataTable() : base("Switch", "SwitchId:Int32 PartNumber PartDescription FCPortCount:Int32 ModularSlotCount:Int32 EOA:DateTime SDS_ModelName Manufacturer SupportFMC") { }
			internal SwitchDataTable(DataTable table) : base(table) { }
		}

		public class SwitchRow : CatalogueRow
		{
			internal SwitchRow(DataRowBuilder builder) : base(builder) { }

			public int SwitchId => Get<int>("SwitchId");
			public string PartNumber => Get<string>("PartNumber");
			public string PartDescription => Get<string>("PartDescription");
			public int FCPortCount => Get<int>("FCPortCount");
			public bool IsFCPortCountNull() => IsNull("FCPortCount");
			public int ModularSlotCount => Get<int>("ModularSlotCount");
			public DateTime EOA => Get<DateTime>("EOA");
			public bool IsEOANull() => IsNull("EOA");
			public string SDS_ModelName => Get<string>("SDS_ModelName");
			public string Manufacturer => Get<string>("Manufacturer");
			public string SupportFMC => Get<string>("SupportFMC");
			public bool IsSupportFMCNull() => IsNull("SupportFMC");
		}

		/// <summary>
		/// Card models keyed by SDSCardModelId. The SDSCardModel column, which shares its name with
		/// the table, holds the model text.
		/// </summary>
		public class SDSCardModelDataTable : CatalogueTable<SDSCardModelRow>
		{
			public SDSCardModelDataTable() : base("SDSCardModel", "SDSCardModelId:Int32 SDSCardModel FCPortCount:Int32 EthernetPortCount:Int32 SASPortCount:Int32") { }
			internal SDSCardModelDataTable(DataTable table) : base(table) { }
		}

		public class SDSCardModelRow : CatalogueRow
		{
			internal SDSCardModelRow(DataRowBuilder builder) : base(builder) { }

			public string SDSCardModel => Get<string>("SDSCardModel");
			public int FCPortCount => Get<int>("FCPortCount");
			public bool IsFCPortCountNull() => IsNull("FCPortCount");
			/// <summary>
			/// EthernetPortCount has no null test, unlike the FC and SAS counts.
			/// </summary>
			public int EthernetPortCount => Get<int>("EthernetPortCount");
			public int SASPortCount => Get<int>("SASPortCount");
			public bool IsSASPortCountNull() => IsNull("SASPortCount");
		}

		/// <summary>
		/// Switch modules keyed by SwitchModuleId, with FC port counts that may be null.
		/// </summary>
		public class SwitchModuleDataTable : CatalogueTable<SwitchModuleRow>
		{
			public SwitchModuleDataTable() : base("SwitchModule", "SwitchModuleId:Int32 PartNumber PartDescription FCPortCount:Int32 EOA:DateTime SDS_ModelName Manufacturer") { }
			internal SwitchModuleDataTable(DataTable table) : base(table) { }
		}

		public class SwitchModuleRow : CatalogueRow
		{
			internal SwitchModuleRow(DataRowBuilder builder) : base(builder) { }

			public string PartNumber => Get<string>("PartNumber");
			public string PartDescription => Get<string>("PartDescription");
			public int FCPortCount => Get<int>("FCPortCount");
			public bool IsFCPortCountNull() => IsNull("FCPortCount");
			public DateTime EOA => Get<DateTime>("EOA");
			public bool IsEOANull() => IsNull("EOA");
			public string SDS_ModelName => Get<string>("SDS_ModelName");
			public string Manufacturer => Get<string>("Manufacturer");
		}

		/// <summary>
		/// Cards keyed by SysConfigCardId. Every column after the key is text, and they match
		/// Card's columns below.
		/// </summary>
		public class SysConfigCardDataTable : CatalogueTable<SysConfigCardRow>
		{
			public SysConfigCardDataTable() : base("SysConfigCard", "SysConfigCardId:Int32 PartNumberMask VendorNum DeviceNum SubNum Description SDS_CardType") { }
			internal SysConfigCardDataTable(DataTable table) : base(table) { }
		}

		public class SysConfigCardRow : CatalogueRow
		{
			internal SysConfigCardRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// SysConfigCardSlot rows carry a PartNumberMask column of their own, but no entry in
			/// relations joins the two tables on it.
			/// </summary>
			public string PartNumberMask => Get<string>("PartNumberMask");
			public string VendorNum => Get<string>("VendorNum");
			public string DeviceNum => Get<string>("DeviceNum");
			public string SubNum => Get<string>("SubNum");
			public string Description => Get<string>("Description");
			public string SDS_CardType => Get<string>("SDS_CardType");
			public bool IsSDS_CardTypeNull() => IsNull("SDS_CardType");
		}

		/// <summary>
		/// Card slot rules for one model and release pair, bound through the two
		/// CardSlotPreferences relations. MaxCount and OrderedSlotPreferences are returned as
		/// stored, with no parsing here.
		/// </summary>
		public class SysConfigCardSlotDataTable : CatalogueTable<SysConfigCardSlotRow>
		{
			public SysConfigCardSlotDataTable() : base("SysConfigCardSlot", "SysConfigCardSlotId:Int32 PlatformModelId:Int32 OSId:Int32 PartNumberMask MaxCount:Int32 OrderedSlotPreferences") { }
			internal SysConfigCardSlotDataTable(DataTable table) : base(table) { }
		}

		public class SysConfigCardSlotRow : CatalogueRow
		{
			internal SysConfigCardSlotRow(DataRowBuilder builder) : base(builder) { }

			public int PlatformModelId => Get<int>("PlatformModelId");
			public int OSId => Get<int>("OSId");
			public string PartNumberMask => Get<string>("PartNumberMask");
			public int MaxCount => Get<int>("MaxCount");
			public string OrderedSlotPreferences => Get<string>("OrderedSlotPreferences");
			public OperatingSystemReleaseRow OperatingSystemReleaseRow => Parent<OperatingSystemReleaseRow>("FK_OperatingSystemRelease_CardSlotPreferences");
			public PlatformModelRow PlatformModelRow => Parent<PlatformModelRow>("FK_PlatformModel_CardSlotPreferences");
		}

		/// <summary>
		/// Environmental product types keyed by EnvProductTypeId, the parents of EnvProductConfig
		/// rows through FK_EnvProductType_EnvProductConfig.
		/// </summary>
		public class EnvProductTypeDataTable : CatalogueTable<EnvProductTypeRow>
		{
			public EnvProductTypeDataTable() : base("EnvProductType", "EnvProductTypeId:Int32 Name") { }
			internal EnvProductTypeDataTable(DataTable table) : base(table) { }
		}

		public class EnvProductTypeRow : CatalogueRow
		{
			internal EnvProductTypeRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
		}

		/// <summary>
		/// Holds only a key column, and its row class adds no accessors.
		/// </summary>
		public class EnvCabinetConfigDataTable : CatalogueTable<EnvCabinetConfigRow>
		{
			public EnvCabinetConfigDataTable() : base("EnvCabinetConfig", "EnvCabinetConfigId:Int32") { }
			internal EnvCabinetConfigDataTable(DataTable table) : base(table) { }
		}

		public class EnvCabinetConfigRow : CatalogueRow
		{
			internal EnvCabinetConfigRow(DataRowBuilder builder) : base(builder) { }
		}

		/// <summary>
		/// Power figures for a configuration, keyed by EnvProductConfigPowerSpecsId. Several rows
		/// may share one EnvProductConfigId, since the parent returns them as an array.
		/// LineVoltageActual has no null test, while the other figures do.
		/// </summary>
		public class EnvProductConfigPowerSpecsDataTable : CatalogueTable<EnvProductConfigPowerSpecsRow>
		{
			public EnvProductConfigPowerSpecsDataTable() : base("EnvProductConfigPowerSpecs", "EnvProductConfigPowerSpecsId:Int32 EnvProductConfigId:Int32 LineVoltageActual:Int32 AmpsTypical:Decimal AmpsWorst:Decimal WattsTypical:Decimal WattsWorst:Decimal BtusPerHourTypical:Decimal BtusPerHourWorst:Decimal InrushPeakAmps:Decimal") { }
			internal EnvProductConfigPowerSpecsDataTable(DataTable table) : base(table) { }
		}

		public class EnvProductConfigPowerSpecsRow : CatalogueRow
		{
			internal EnvProductConfigPowerSpecsRow(DataRowBuilder builder) : base(builder) { }

			public int EnvProductConfigId => Get<int>("EnvProductConfigId");
			public int LineVoltageActual => Get<int>("LineVoltageActual");
			public decimal AmpsTypical => Get<decimal>("AmpsTypical");
			public bool IsAmpsTypicalNull() => IsNull("AmpsTypical");
			public decimal AmpsWorst => Get<decimal>("AmpsWorst");
			public bool IsAmpsWorstNull() => IsNull("AmpsWorst");
			public decimal WattsTypical => Get<decimal>("WattsTypical");
			public bool IsWattsTypicalNull() => IsNull("WattsTypical");
			public decimal WattsWorst => Get<decimal>("WattsWorst");
			public bool IsWattsWorstNull() => IsNull("WattsWorst");
			public decimal BtusPerHourTypical => Get<decimal>("BtusPerHourTypical");
			public bool IsBtusPerHourTypicalNull() => IsNull("BtusPerHourTypical");
			public decimal BtusPerHourWorst => Get<decimal>("BtusPerHourWorst");
			public bool IsBtusPerHourWorstNull() => IsNull("BtusPerHourWorst");
			public decimal InrushPeakAmps => Get<decimal>("InrushPeakAmps");
			public bool IsInrushPeakAmpsNull() => IsNull("InrushPeakAmps");
			/// <summary>
			/// The parent configuration comes through
			/// FK_EnvProductConfig_EnvProductConfigPowerSpecs. The configuration's
			/// GetEnvProductConfigPowerSpecsRows goes the other way.
			/// </summary>
			public EnvProductConfigRow EnvProductConfigRow => Parent<EnvProductConfigRow>("FK_EnvProductConfig_EnvProductConfigPowerSpecs");
		}

		/// <summary>
		/// Environmental configurations: the rows that power specs and the three environmental
		/// binding tables point to by EnvProductConfigId.
		/// </summary>
		public class EnvProductConfigDataTable : CatalogueTable<EnvProductConfigRow>
		{
			public EnvProductConfigDataTable() : base("EnvProductConfig", "EnvProductConfigId:Int32 EnvProductTypeId:Int32 RackUnits:Decimal Weight:Decimal") { }
			internal EnvProductConfigDataTable(DataTable table) : base(table) { }
		}

		public class EnvProductConfigRow : CatalogueRow
		{
			internal EnvProductConfigRow(DataRowBuilder builder) : base(builder) { }

			public int EnvProductConfigId => Get<int>("EnvProductConfigId");
			public decimal RackUnits => Get<decimal>("RackUnits");
			public bool IsRackUnitsNull() => IsNull("RackUnits");
			/// <summary>
			/// Weight has no null test, unlike RackUnits.
			/// </summary>
			public decimal Weight => Get<decimal>("Weight");
			public EnvProductConfigPowerSpecsRow[] GetEnvProductConfigPowerSpecsRows() => Children<EnvProductConfigPowerSpecsRow>("FK_EnvProductConfig_EnvProductConfigPowerSpecs");
			public BoundEnvPlatformConfigRow[] GetBoundEnvPlatformConfigRows() => Children<BoundEnvPlatformConfigRow>("EnvProductConfig_BoundEnvPlatformConfig");
			public BoundEnvEmbeddedPlatformRow[] GetBoundEnvEmbeddedPlatformRows() => Children<BoundEnvEmbeddedPlatformRow>("EnvProductConfig_BoundEnvEmbeddedPlatform");
			public BoundEnvShelfDriveRow[] GetBoundEnvShelfDriveRows() => Children<BoundEnvShelfDriveRow>("EnvProductConfig_BoundEnvShelfDrive");
		}

		/// <summary>
		/// Cards allowed for one model and release pair, each with a category id. Card and
		/// CardCategory are parents through their own relations.
		/// </summary>
		public class BoundPlatformOSCardDataTable : CatalogueTable<BoundPlatformOSCardRow>
		{
			public BoundPlatformOSCardDataTable() : base("BoundPlatformOSCard", "BoundPlatformOSCardId:Int32 OSId:Int32 PlatformModelId:Int32 CardId:Int32 CardCategoryId:Int32") { }
			internal BoundPlatformOSCardDataTable(DataTable table) : base(table) { }
		}

		public class BoundPlatformOSCardRow : CatalogueRow
		{
			internal BoundPlatformOSCardRow(DataRowBuilder builder) : base(builder) { }

			public int OSId => Get<int>("OSId");
			public int PlatformModelId => Get<int>("PlatformModelId");
			public int CardId => Get<int>("CardId");
			public OperatingSystemReleaseRow OperatingSystemReleaseRow => Parent<OperatingSystemReleaseRow>("FK_OperatingSystemRelease_BoundPlatformOSCard");
			public PlatformModelRow PlatformModelRow => Parent<PlatformModelRow>("FK_PlatformModel_BoundPlatformOSCard");
			public CardRow CardRow => Parent<CardRow>("FK_Card_BoundPlatformOSCard");
		}

		/// <summary>
		/// Cards keyed by CardId, with the same text columns as SysConfigCard.
		/// </summary>
		public class CardDataTable : CatalogueTable<CardRow>
		{
			public CardDataTable() : base("Card", "CardId:Int32 PartNumberMask VendorNum DeviceNum SubNum Description SDS_CardType") { }
			internal CardDataTable(DataTable table) : base(table) { }
		}

		public class CardRow : CatalogueRow
		{
			internal CardRow(DataRowBuilder builder) : base(builder) { }

			public int CardId => Get<int>("CardId");
			public string PartNumberMask => Get<string>("PartNumberMask");
			public string VendorNum => Get<string>("VendorNum");
			public string DeviceNum => Get<string>("DeviceNum");
			public string SubNum => Get<string>("SubNum");
			public string Description => Get<string>("Description");
			public string SDS_CardType => Get<string>("SDS_CardType");
			public bool IsSDS_CardTypeNull() => IsNull("SDS_CardType");
		}

		/// <summary>
		/// Card categories keyed by CardCategoryId.
		/// </summary>
		public class CardCategoryDataTable : CatalogueTable<CardCategoryRow>
		{
			public CardCategoryDataTable() : base("CardCategory", "CardCategoryId:Int32 Name") { }
			internal CardCategoryDataTable(DataTable table) : base(table) { }
		}

		public class CardCategoryRow : CatalogueRow
		{
			internal CardCategoryRow(DataRowBuilder builder) : base(builder) { }

			public string Name => Get<string>("Name");
			public bool IsNameNull() => IsNull("Name");
		}

		/// <summary>
		/// Binds a configuration to a model with embedded drives of one DriveId.
		/// </summary>
		public class BoundEnvEmbeddedPlatformDataTable : CatalogueTable<BoundEnvEmbeddedPlatformRow>
		{
			public BoundEnvEmbeddedPlatformDataTable() : base("BoundEnvEmbeddedPlatform", "BoundEnvEmbeddedPlatformId:Int32 PlatformModelId:Int32 DriveId:Int32 EnvProductConfigId:Int32") { }
			internal BoundEnvEmbeddedPlatformDataTable(DataTable table) : base(table) { }
		}

		public class BoundEnvEmbeddedPlatformRow : CatalogueRow
		{
			internal BoundEnvEmbeddedPlatformRow(DataRowBuilder builder) : base(builder) { }

			public int PlatformModelId => Get<int>("PlatformModelId");
			public int DriveId => Get<int>("DriveId");
			public int EnvProductConfigId => Get<int>("EnvProductConfigId");
			public DriveRow DriveRow => Parent<DriveRow>("Drive_BoundEnvEmbeddedPlatform");
			public EnvProductConfigRow EnvProductConfigRow => Parent<EnvProductConfigRow>("EnvProductConfig_BoundEnvEmbeddedPlatform");
			public PlatformModelRow PlatformModelRow => Parent<PlatformModelRow>("PlatformModel_BoundEnvEmbeddedPlatform");
		}

		/// <summary>
		/// Binds a configuration to a model alone, with no drive.
		/// </summary>
		public class BoundEnvPlatformConfigDataTable : CatalogueTable<BoundEnvPlatformConfigRow>
		{
			public BoundEnvPlatformConfigDataTable() : base("BoundEnvPlatformConfig", "BoundEnvPlatformConfigId:Int32 PlatformModelId:Int32 EnvProductConfigId:Int32") { }
			internal BoundEnvPlatformConfigDataTable(DataTable table) : base(table) { }
		}

		public class BoundEnvPlatformConfigRow : CatalogueRow
		{
			internal BoundEnvPlatformConfigRow(DataRowBuilder builder) : base(builder) { }

			public int PlatformModelId => Get<int>("PlatformModelId");
			public int EnvProductConfigId => Get<int>("EnvProductConfigId");
			public EnvProductConfigRow EnvProductConfigRow => Parent<EnvProductConfigRow>("EnvProductConfig_BoundEnvPlatformConfig");
			public PlatformModelRow PlatformModelRow => Parent<PlatformModelRow>("PlatformModel_BoundEnvPlatformConfig");
		}

		/// <summary>
		/// Binds a configuration to a shelf holding drives of one DriveId.
		/// </summary>
		public class BoundEnvShelfDriveDataTable : CatalogueTable<BoundEnvShelfDriveRow>
		{
			public BoundEnvShelfDriveDataTable() : base("BoundEnvShelfDrive", "BoundEnvShelfDriveId:Int32 ShelfId:Int32 DriveId:Int32 EnvProductConfigId:Int32") { }
			internal BoundEnvShelfDriveDataTable(DataTable table) : base(table) { }
		}

		public class BoundEnvShelfDriveRow : CatalogueRow
		{
			internal BoundEnvShelfDriveRow(DataRowBuilder builder) : base(builder) { }

			public int ShelfId => Get<int>("ShelfId");
			public int DriveId => Get<int>("DriveId");
			public int EnvProductConfigId => Get<int>("EnvProductConfigId");
			public EnvProductConfigRow EnvProductConfigRow => Parent<EnvProductConfigRow>("EnvProductConfig_BoundEnvShelfDrive");
			public DriveRow DriveRow => Parent<DriveRow>("Drive_BoundEnvShelfDrive");
			/// <summary>
			/// All three parents come through relations that carry no constraints, so each accessor
			/// returns null when its id matches no row.
			/// </summary>
			public ShelfRow ShelfRow => Parent<ShelfRow>("Shelf_BoundEnvShelfDrive");
		}
	}
}
