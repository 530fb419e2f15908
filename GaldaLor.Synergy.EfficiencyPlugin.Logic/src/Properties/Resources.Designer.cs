namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties
{
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources()
        {
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if ((object.ReferenceEquals(resourceMan, null)))
                {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }
            set
            {
                resourceCulture = value;
            }
        }

        internal static string Category_Clone
        {
            get
            {
                return ResourceManager.GetString("Category_Clone", resourceCulture);
            }
        }

        internal static string Category_DeDuplication
        {
            get
            {
                return ResourceManager.GetString("Category_DeDuplication", resourceCulture);
            }
        }

        internal static string Category_DiskChoice
        {
            get
            {
                return ResourceManager.GetString("Category_DiskChoice", resourceCulture);
            }
        }

        internal static string Category_GenericUseCase
        {
            get
            {
                return ResourceManager.GetString("Category_GenericUseCase", resourceCulture);
            }
        }

        internal static string Category_SnapMirror
        {
            get
            {
                return ResourceManager.GetString("Category_SnapMirror", resourceCulture);
            }
        }

        internal static string Category_SnapShot
        {
            get
            {
                return ResourceManager.GetString("Category_SnapShot", resourceCulture);
            }
        }

        internal static string Category_SnapVault
        {
            get
            {
                return ResourceManager.GetString("Category_SnapVault", resourceCulture);
            }
        }

        internal static string Category_ThinProvisioning
        {
            get
            {
                return ResourceManager.GetString("Category_ThinProvisioning", resourceCulture);
            }
        }

        internal static string Description_ActiveDaysPerWeek
        {
            get
            {
                return ResourceManager.GetString("Description_ActiveDaysPerWeek", resourceCulture);
            }
        }

        internal static string Description_CloneCountForFullWorkoad
        {
            get
            {
                return ResourceManager.GetString("Description_CloneCountForFullWorkoad", resourceCulture);
            }
        }

        internal static string Description_ClonesEnabled
        {
            get
            {
                return ResourceManager.GetString("Description_ClonesEnabled", resourceCulture);
            }
        }

        internal static string Description_Currency
        {
            get
            {
                return ResourceManager.GetString("Description_Currency", resourceCulture);
            }
        }

        internal static string Description_DeDuplication
        {
            get
            {
                return ResourceManager.GetString("Description_DeDuplication", resourceCulture);
            }
        }

        internal static string Description_DiskChoice
        {
            get
            {
                return ResourceManager.GetString("Description_DiskChoice", resourceCulture);
            }
        }

        internal static string Description_FloorSpacePerRack
        {
            get
            {
                return ResourceManager.GetString("Description_FloorSpacePerRack", resourceCulture);
            }
        }

        internal static string Description_FloorSpacePersquaremetre
        {
            get
            {
                return ResourceManager.GetString("Description_FloorSpacePersquaremetre", resourceCulture);
            }
        }

        internal static string Description_OffsiteMirrorHasMatchingPerformance
        {
            get
            {
                return ResourceManager.GetString("Description_OffsiteMirrorHasMatchingPerformance", resourceCulture);
            }
        }

        internal static string Description_OffsiteMirrorKept
        {
            get
            {
                return ResourceManager.GetString("Description_OffsiteMirrorKept", resourceCulture);
            }
        }

        internal static string Description_ONTAPVersion
        {
            get
            {
                return ResourceManager.GetString("Description_ONTAPVersion", resourceCulture);
            }
        }

        internal static string Description_Power
        {
            get
            {
                return ResourceManager.GetString("Description_Power", resourceCulture);
            }
        }

        internal static string Description_PUE
        {
            get
            {
                return ResourceManager.GetString("Description_PUE", resourceCulture);
            }
        }

        internal static string Description_RUPerRack
        {
            get
            {
                return ResourceManager.GetString("Description_RUPerRack", resourceCulture);
            }
        }

        internal static string Description_SnapshotNumberOfTimesPerDayForHourlySnapshots
        {
            get
            {
                return ResourceManager.GetString("Description_SnapshotNumberOfTimesPerDayForHourlySnapshots", resourceCulture);
            }
        }

        internal static string Description_SnapshotRetentionCountForWeeklySnapshots
        {
            get
            {
                return ResourceManager.GetString("Description_SnapshotRetentionCountForWeeklySnapshots", resourceCulture);
            }
        }

        internal static string Description_SnapShotsEnabled
        {
            get
            {
                return ResourceManager.GetString("Description_SnapShotsEnabled", resourceCulture);
            }
        }

        internal static string Description_SnapVaultEnabled
        {
            get
            {
                return ResourceManager.GetString("Description_SnapVaultEnabled", resourceCulture);
            }
        }

        internal static string Description_SnapVaultFreeSpace
        {
            get
            {
                return ResourceManager.GetString("Description_SnapVaultFreeSpace", resourceCulture);
            }
        }

        internal static string Description_SnapVaultMirrored
        {
            get
            {
                return ResourceManager.GetString("Description_SnapVaultMirrored", resourceCulture);
            }
        }

        internal static string Description_SnapVaultRetentionCountForMonthlySnapshots
        {
            get
            {
                return ResourceManager.GetString("Description_SnapVaultRetentionCountForMonthlySnapshots", resourceCulture);
            }
        }

        internal static string Description_SnapVaultRetentionCountForWeeklySnapshots
        {
            get
            {
                return ResourceManager.GetString("Description_SnapVaultRetentionCountForWeeklySnapshots", resourceCulture);
            }
        }

        internal static string Description_ThinProvisioning
        {
            get
            {
                return ResourceManager.GetString("Description_ThinProvisioning", resourceCulture);
            }
        }

        internal static string Description_UseCase_BlockTurnOverDailyOverlap_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_BlockTurnOverDailyOverlap_Percent", resourceCulture);
            }
        }

        internal static string Description_UseCase_BlockTurnOverPerActiveDay_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_BlockTurnOverPerActiveDay_Percent", resourceCulture);
            }
        }

        internal static string Description_UseCase_Compression_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_Compression_Percent", resourceCulture);
            }
        }

        internal static string Description_UseCase_DataGrowthPerYear_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_DataGrowthPerYear_Percent", resourceCulture);
            }
        }

        internal static string Description_UseCase_DataSize_TiB
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_DataSize_TiB", resourceCulture);
            }
        }

        internal static string Description_UseCase_DeduplicationPlusCompression_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_DeduplicationPlusCompression_Percent", resourceCulture);
            }
        }

        internal static string Description_UseCase_InternalDuplication_Percent
        {
            get
            {
                return ResourceManager.GetString("Description_UseCase_InternalDuplication_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_CloneCountForFullWorkoad
        {
            get
            {
                return ResourceManager.GetString("DisplayName_CloneCountForFullWorkoad", resourceCulture);
            }
        }

        internal static string DisplayName_ClonesEnabled
        {
            get
            {
                return ResourceManager.GetString("DisplayName_ClonesEnabled", resourceCulture);
            }
        }

        internal static string DisplayName_Currency
        {
            get
            {
                return ResourceManager.GetString("DisplayName_Currency", resourceCulture);
            }
        }

        internal static string DisplayName_DeDuplication
        {
            get
            {
                return ResourceManager.GetString("DisplayName_DeDuplication", resourceCulture);
            }
        }

        internal static string DisplayName_DiskChoice
        {
            get
            {
                return ResourceManager.GetString("DisplayName_DiskChoice", resourceCulture);
            }
        }

        internal static string DisplayName_FloorSpacePerRack
        {
            get
            {
                return ResourceManager.GetString("DisplayName_FloorSpacePerRack", resourceCulture);
            }
        }

        internal static string DisplayName_FloorSpacePerSquareMetre
        {
            get
            {
                return ResourceManager.GetString("DisplayName_FloorSpacePerSquareMetre", resourceCulture);
            }
        }

        internal static string DisplayName_OffsiteMirrorHasMatchingPerformance
        {
            get
            {
                return ResourceManager.GetString("DisplayName_OffsiteMirrorHasMatchingPerformance", resourceCulture);
            }
        }

        internal static string DisplayName_OffsiteMirrorKept
        {
            get
            {
                return ResourceManager.GetString("DisplayName_OffsiteMirrorKept", resourceCulture);
            }
        }

        internal static string DisplayName_ONTAPVersion
        {
            get
            {
                return ResourceManager.GetString("DisplayName_ONTAPVersion", resourceCulture);
            }
        }

        internal static string DisplayName_Power
        {
            get
            {
                return ResourceManager.GetString("DisplayName_Power", resourceCulture);
            }
        }

        internal static string DisplayName_PUE
        {
            get
            {
                return ResourceManager.GetString("DisplayName_PUE", resourceCulture);
            }
        }

        internal static string DisplayName_RUPerRack
        {
            get
            {
                return ResourceManager.GetString("DisplayName_RUPerRack", resourceCulture);
            }
        }

        internal static string DisplayName_SnapshotRetentionCountForDailySnapshots
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapshotRetentionCountForDailySnapshots", resourceCulture);
            }
        }

        internal static string DisplayName_SnapshotRetentionCountForWeeklySnapshots
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapshotRetentionCountForWeeklySnapshots", resourceCulture);
            }
        }

        internal static string DisplayName_SnapShotsEnabled
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapShotsEnabled", resourceCulture);
            }
        }

        internal static string DisplayName_SnapVaultEnabled
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapVaultEnabled", resourceCulture);
            }
        }

        internal static string DisplayName_SnapVaultFreeSpace
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapVaultFreeSpace", resourceCulture);
            }
        }

        internal static string DisplayName_SnapVaultMirrored
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapVaultMirrored", resourceCulture);
            }
        }

        internal static string DisplayName_SnapVaultRetentionCountForMonthlySnapshots
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapVaultRetentionCountForMonthlySnapshots", resourceCulture);
            }
        }

        internal static string DisplayName_SnapVaultRetentionCountForWeeklySnapshots
        {
            get
            {
                return ResourceManager.GetString("DisplayName_SnapVaultRetentionCountForWeeklySnapshots", resourceCulture);
            }
        }

        internal static string DisplayName_ThinProvisioning
        {
            get
            {
                return ResourceManager.GetString("DisplayName_ThinProvisioning", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_ActiveDaysPerWeek
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_ActiveDaysPerWeek", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_BlockTurnOverDailyOverlap_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_BlockTurnOverDailyOverlap_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_BlockTurnOverPerActiveDay_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_BlockTurnOverPerActiveDay_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_Compression_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_Compression_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_DataGrowthPerYear_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_DataGrowthPerYear_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_DataSize_TiB
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_DataSize_TiB", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_DeduplicationPlusCompression_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_DeduplicationPlusCompression_Percent", resourceCulture);
            }
        }

        internal static string DisplayName_UseCase_InternalDuplication_Percent
        {
            get
            {
                return ResourceManager.GetString("DisplayName_UseCase_InternalDuplication_Percent", resourceCulture);
            }
        }

        internal static string Option_No
        {
            get
            {
                return ResourceManager.GetString("Option_No", resourceCulture);
            }
        }

        internal static string Option_Yes
        {
            get
            {
                return ResourceManager.GetString("Option_Yes", resourceCulture);
            }
        }

        internal static string SolutionVendorHardware_ShelvesAndDrives
        {
            get
            {
                return ResourceManager.GetString("SolutionVendorHardware_ShelvesAndDrives", resourceCulture);
            }
        }

        internal static string SolutionVendorHardware_SystemAndShelvesAndDrives
        {
            get
            {
                return ResourceManager.GetString("SolutionVendorHardware_SystemAndShelvesAndDrives", resourceCulture);
            }
        }

        internal static string UseCaseDetailsSlide_NominalSize
        {
            get
            {
                return ResourceManager.GetString("UseCaseDetailsSlide_NominalSize", resourceCulture);
            }
        }

        internal static string UseCaseDetailsSlide_SizeFormat
        {
            get
            {
                return ResourceManager.GetString("UseCaseDetailsSlide_SizeFormat", resourceCulture);
            }
        }

        internal static string UseCaseDetailsSlide_SnapShotsEnabled
        {
            get
            {
                return ResourceManager.GetString("UseCaseDetailsSlide_SnapShotsEnabled", resourceCulture);
            }
        }

        internal static string UseCaseDetailsSlide_SnapVaultEnabled
        {
            get
            {
                return ResourceManager.GetString("UseCaseDetailsSlide_SnapVaultEnabled", resourceCulture);
            }
        }

        internal static string UseCaseDetailsSlide_SnapVaultMirrored
        {
            get
            {
                return ResourceManager.GetString("UseCaseDetailsSlide_SnapVaultMirrored", resourceCulture);
            }
        }

        internal static string Validate_PropertyValue_InRange
        {
            get
            {
                return ResourceManager.GetString("Validate_PropertyValue_InRange", resourceCulture);
            }
        }
    }
}
