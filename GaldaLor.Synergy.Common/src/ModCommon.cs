/*
 * Holds constants and mutable static settings shared across the suite's plugins. Most plugin
 * identifier strings are a common prefix plus a plugin name, and the integer order keys are
 * chained from one another in steps of ten. Everything else is a static field behind a plain
 * get/set property: developer switches, usage counters, a project handle, and default RAID group
 * sizes and snapshot reserve. Any caller can read or overwrite these at any time, so each holds
 * whatever the last writer set. The two RoundUp overloads and the drive-letter helper are the only
 * members with logic.
 */
using System;
using System.Windows;
using GaldaLor.Synergy.Core.ViewModelSupport;
using com.galdalor.pelnevan.synergy.bootstrap;

namespace GaldaLor.Synergy.Common
{
	/// <summary>
	/// Static class, so every field is a single value shared by all callers in the AppDomain, with
	/// no locking around any read or write.
	/// </summary>
	public static class ModCommon
	{
		#region Constants

		//Plugin IDs
		private const string IdSepoPluginPrefix = "com.galdalor.sepo.synergy.";

		/// <summary>
		/// The prefix is concatenated at compile time, so this value is
		/// com.galdalor.sepo.synergy.SynergyApp, and changing the prefix changes every ID built
		/// from it at once.
		/// </summary>
		public const string IdSynergyApp                                = IdSepoPluginPrefix + "SynergyApp";
		public const string IdHardwareDatabaseXml                       = IdSepoPluginPrefix + "HardwareDatabaseXmlPlugin";
		public const string IdHardwareDatabaseInternal                  = IdSepoPluginPrefix + "HardwareDatabaseInternalPlugin";
		public const string IdSoftwareDatabaseXml                       = IdSepoPluginPrefix + "SoftwareDatabaseXmlPlugin";
		public const string IdServicesDatabaseXml                       = IdSepoPluginPrefix + "ServicesDatabaseXmlPlugin";
		public const string IdCapacityWizard                            = IdSepoPluginPrefix + "CapacityWizardPlugin";
		/// <summary>
		/// This identifier does not use the shared prefix and is written out in full, so a change
		/// to the prefix leaves it untouched.
		/// </summary>
		public const string IdQuickPlatformSelector						= "GaldaLor.Synergy.QuickPlatformSelector";
		public const string IdAdhocCapacityVisualizer                   = IdSepoPluginPrefix + "AdHocCapacityVisualizerPlugin";
		public const string IdReverseAdhocCapacityVisualize             = "ID_SEPO_PLUGIN_PREFIX & ReverseAdHocCapacityVisualizerPlugin";
		public const string IdAdvancedCapacityVisualizer                = IdSepoPluginPrefix + "AdvancedCapacityVisualizerPlugin";
		public const string IdIndustryComparativeCapacityVisualizer     = IdSepoPluginPrefix + "IndustryComparativeCapacityVisualizerPlugin";
		public const string IdDeduplicationVisualizer                   = IdSepoPluginPrefix + "DeduplicationVisualizerPlugin";
		public const string IdStorageDesignStudio                       = "com.galdalor.ngs.StroageDesignStudio";
		public const string IdStorageEfficiency                         = "GaldaLor.Synergy.EfficiencyPlugin";
		/// <summary>
		/// The importer ID uses a lowercase dotted suffix, giving
		/// com.galdalor.sepo.synergy.plugins.importer.
		/// </summary>
		public const string IdImporter                                  = IdSepoPluginPrefix + "plugins.importer";
		public const string IdHardwareUniverse                          = "com.galdalor.ngs.HardwareUniverse";
		public const string IdGreenVisualizer                           = IdSepoPluginPrefix + "GreenVisualizerPlugin";
		public const string IdCIFSSizing                                = IdSepoPluginPrefix + "CIFSPerformanceSizingPlugin";
		public const string IdCustomApplicationsSizing                  = IdSepoPluginPrefix + "CustomApplicationsPerformanceSizingPlugin";
		public const string IdDatabaseSizing                            = IdSepoPluginPrefix + "DatabasePerformanceSizingPlugin";
		public const string IdExchangeSizing                            = IdSepoPluginPrefix + "ExchangePerformanceSizingPlugin";
		public const string IdOrgChartBuilder                           = IdSepoPluginPrefix + "OrgChartBuilderPlugin";
		public const string IdSolutionsComparisonReport                 = IdSepoPluginPrefix + "SolutionComparisonReportPlugin";
		public const string IDCapacityComparisonReport                  = IdSepoPluginPrefix + "CapacityComparisonReportPlugin";

		//The following items determine the PlusIn's display order in the Plug In Manager
		public const int OrderHardwareDatabaseXml                    = Int32.MinValue;
		/// <summary>
		/// The chain climbs from Int32.MinValue in steps of 10: HardwareDatabaseInternal is
		/// MinValue + 10, SoftwareDatabaseXml is MinValue + 20 and ServicesDatabaseXml is MinValue
		/// + 30.
		/// </summary>
		public const int OrderHardwareDatabaseInternal               = OrderHardwareDatabaseXml + 10;
		public const int OrderSoftwareDatabaseXml                    = OrderHardwareDatabaseInternal + 10;
		public const int OrderServicesDatabaseXml                    = OrderSoftwareDatabaseXml + 10;
		/// <summary>
		/// Keys may share a value: this one equals OrderHardwareDatabaseXml, OrderGreenVisualizer
		/// and several others, so the number alone does not separate those plugins.
		/// </summary>
		public const int OrderQuickPlatformSelector					 = Int32.MinValue;
		/// <summary>
		/// This is a fixed positive value, so it is greater than every key derived from
		/// Int32.MinValue and every key set to 0.
		/// </summary>
		public const int OrderCapacityWizard                         = 20000;
		/// <summary>
		/// A second chain also starts at MinValue + 10: AdHocCapacityVisualizer is MinValue + 10,
		/// StorageDesignStudio + 20, CapacityUpgradeAdvisor + 30, StorageEfficiency + 40 and
		/// VTLCapacityPlanner + 50, so its values overlap the database chain above.
		/// </summary>
		public const int OrderAdHocCapacityVisualizer                = OrderHardwareDatabaseXml + 10;
		public const int OrderStorageDesignStudio                    = OrderAdHocCapacityVisualizer + 10;
		public const int OrderCapacityUpgradeAdvisor                 = OrderStorageDesignStudio + 10;
		public const int OrderStorageEfficiency                      = OrderCapacityUpgradeAdvisor + 10;
		public const int OrderVTLCapacityPlanner                     = OrderStorageEfficiency + 10;
		/// <summary>
		/// Keys set to 0 fall between the MinValue-based chains and OrderCapacityWizard.
		/// </summary>
		public const int OrderReverseAdHocCapacityVisualizer         = 0;
		public const int OrderAdvancedCapacityVisualizer             = 0;
		public const int OrderIndustryComparativeCapacityVisualizer  = 0;
		public const int OrderDeduplicationVisualizer                = 0;
		public const int OrderGreenVisualizer                        = Int32.MinValue;
		public const int OrderSnapCalcWizard                         = Int32.MinValue;
		/// <summary>
		/// Sizing chain: CIFS is MinValue + 10, CustomApplications + 20, Database + 30 and Exchange
		/// + 40. These are constant expressions, so any new key that subtracts from a
		/// MinValue-based constant fails to compile as a constant overflow instead of wrapping
		/// around.
		/// </summary>
		public const int OrderCIFSSizing                             = Int32.MinValue + 10;
		public const int OrderCustomApplicationsSizing               = OrderCIFSSizing + 10;
		public const int OrderDatabaseSizing                         = OrderCustomApplicationsSizing + 10;
		public const int OrderExchangeSizing                         = OrderDatabaseSizing + 10;
		public const int OrderOrgChartBuilder                        = Int32.MinValue;
		public const int OrderSolutionComparisonReport               = Int32.MinValue;
		public const int OrderCapacityComparisonReport               = Int32.MinValue + 10;

		//SISE "DEVELOPER mode" common
		public static string DeveloperVersion 
		{
			get 
			{
				return developerVersion;
			}

			set 
			{
				developerVersion = value;
			}
		}
		/// <summary>
		/// Backing value for DeveloperVersion. The property is a plain pass-through, so any caller
		/// can replace it at run time and every later reader sees the new string.
		/// </summary>
		private static string developerVersion = "2.0.0.5";
		public static bool EasterEggUnlocked 
		{
			get 
			{
				return easterEggUnlocked;
			}
			set 
			{
				easterEggUnlocked = value;
			}
		}
		private static bool easterEggUnlocked = false;

		// production   :   		false		
		// developermode:			true
		public static bool DeveloperFlag 
		{
			get	
			{
				return developerFlag;
			}
			set	
			{
				developerFlag = value;
			}
		}
		/// <summary>
		/// Defaults to false. Because it is a mutable static, setting it once makes every later
		/// read anywhere in the process see the new value.
		/// </summary>
		private static bool developerFlag = false;

		////////////////////////////////////////////// 
		//	Development Option 1:  Specific IIS Path
		////////////////////////////////////////////// 
		// production   :  UseDevProxyPath		false
		// developermode:  UseDevProxyPath		true
		public static bool UseDevProxyPath 
		{
			get 
			{
				return useDevProxyPath;
			}
			set 
			{
				useDevProxyPath = value;
			}
		}
		/// <summary>
		/// Each development option below is an independent static bool with the same pass-through
		/// pattern, and all of them start as false.
		/// </summary>
		private static bool useDevProxyPath = false;

		///////////////////////////////////////////////////////	
		//	Development Option 2:  All Enterprise Remodeling
		///////////////////////////////////////////////////////
		// production   :  UseDevProxyHost  		false		
		// developermode:  UseDevProxyHost  		true
		public static bool UseDevProxyHost 
		{
			get 
			{
				return useDevProxyHost;
			}
			
			set 
			{
				useDevProxyHost = value;
			}
		}
		private static bool useDevProxyHost = false;

		///////////////////////////////////////////////////////	
		//	Development Option 3:  External Context
		///////////////////////////////////////////////////////
		// production   :  ForceExternalContext		false		
		// developermode:  ForceExternalContext		true
		public static bool ForceExternalContext 
		{
			get 
			{
				return forceExternalContext;
			}
			set 
			{
				forceExternalContext = value;
			}
		}
		private static bool forceExternalContext = false;
			 	
		#endregion

		#region Properties

		/// <summary>
		/// The counters are plain stored integers that start at 0. Nothing in this class increments
		/// or resets them, so callers own both the counting and any coordination between threads.
		/// </summary>
		public static int CounterPartnerCenter 
		{
			get 
			{
				return counterPartnerCenter;
			}
			set 
			{
				counterPartnerCenter = value;
			}
		}
		private static int counterPartnerCenter = 0;

		public static int CounterIndustryComparativeCapacityCalculator 
		{
			get 
			{
				return counterIndustryComparativeCapacityCalculator;
			}
			set 
			{
				counterIndustryComparativeCapacityCalculator = value;
			}
		}
		private static int counterIndustryComparativeCapacityCalculator = 0;

		public static int CounterReverseAdHocCapacityCalculator 
		{
			get 
			{
				return counterReverseAdHocCapacityCalculator;
			}
			set 
			{
				counterReverseAdHocCapacityCalculator = value;
			}
		}
		private static int counterReverseAdHocCapacityCalculator = 0;

		public static int CounterAdvancedCapacityCalculator 
		{
			get 
			{
				return counterAdvancedCapacityCalculator;
			}
			set 
			{
				counterAdvancedCapacityCalculator = value;
			}
		}
		private static int counterAdvancedCapacityCalculator = 0;

		public static int CounterDeduplicationVisualizer 
		{
			get 
			{
				return counterDeduplicationVisualizer;
			}
			set 
			{
				counterDeduplicationVisualizer = value;
			}
		}
		private static int counterDeduplicationVisualizer = 0;

		public static int CounterOrgChart 
		{
			get 
			{
				return counterOrgChart;
			}
			set 
			{
				counterOrgChart = value;
			}
		}
		private static int counterOrgChart = 0;

		
		public static int CounterProject 
		{
			get 
			{
				return counterProject;
			}
			set 
			{
				counterProject = value;
			}
		}
		private static int counterProject = 0;

		/// <summary>
		/// The project handle starts at 0 and is only stored here; the meaning of a handle value is
		/// decided by the code that sets it.
		/// </summary>
		public static int PublicProjectHandle 
		{
			get 
			{
				return publicProjectHandle;
			}
			set 
			{
				publicProjectHandle = value;
			}
		}
		private static int publicProjectHandle = 0;

		public static int PublicDefaultDrivesPerRAIDDPRAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAIDDPRAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAIDDPRAIDGroup = value;
			}
		}
		/// <summary>
		/// Default drives per RAID group by level: RAID-DP and RAID6 default to 16, RAID4 and RAID3
		/// to 8, and RAID0, RAID1 and RAID10 to 0.
		/// </summary>
		private static int publicDefaultDrivesPerRAIDDPRAIDGroup = 16;

		public static int PublicDefaultDrivesPerRAID4RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID4RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID4RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID4RAIDGroup = 8;
		
		public static int PublicDefaultDrivesPerRAID0RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID0RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID0RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID0RAIDGroup = 0;

		public static int PublicDefaultDrivesPerRAID1RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID1RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID1RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID1RAIDGroup = 0;

		public static int PublicDefaultDrivesPerRAID10RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID10RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID10RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID10RAIDGroup = 0;

		public static int PublicDefaultDrivesPerRAID3RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID3RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID3RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID3RAIDGroup = 8;
		
		public static int PublicDefaultDrivesPerRAID6RAIDGroup 
		{
			get 
			{
				return publicDefaultDrivesPerRAID6RAIDGroup;
			}
			set 
			{
				publicDefaultDrivesPerRAID6RAIDGroup = value;
			}
		}
		private static int publicDefaultDrivesPerRAID6RAIDGroup = 16;

		public static int PublicDefaultPctSnapShotReserve 
		{
			get 
			{
				return publicDefaultPctSnapShotReserve;
			}
			set 
			{
				publicDefaultPctSnapShotReserve = value;
			}
		}
		/// <summary>
		/// Default snapshot reserve is 20. It is held as an int, so a fractional reserve cannot be
		/// stored.
		/// </summary>
		private static int publicDefaultPctSnapShotReserve = 20;
		
		/// <summary>
		/// Receives the result of every ApplicationDriveLetter call and is overwritten each time.
		/// </summary>
		private static string gstrDriveLetter;
		/// <summary>
		/// Takes the first character of the application directory, so C:\Program Files\App gives C
		/// and a UNC path gives a backslash. An empty directory string would make Substring throw.
		/// </summary>
		public static string ApplicationDriveLetter() 
		{
		    gstrDriveLetter = AssemblyUtil.Instance.GetApplicationDirectory().Substring(0,1);
		    return gstrDriveLetter;
		}


		/// <summary>
		/// Rounds away from zero rather than always upward: 2.1 gives 3 and -2.1 gives -3, while
		/// whole values such as 2.0 or -2.0 are unchanged.
		/// </summary>
		public static double RoundUp(double value) 
		{
			return value < 0 ? Math.Floor(value) : Math.Ceiling(value);
		}

		/// <summary>
		/// Same away-from-zero rule for decimal inputs, for example 0.01m gives 1 and -0.01m gives
		/// -1, without converting through double.
		/// </summary>
		public static decimal RoundUp(decimal value) 
		{
			return value < 0 ? Math.Floor(value) : Math.Ceiling(value);
		}

		#endregion

	}/*END OF CLASS*/

}
