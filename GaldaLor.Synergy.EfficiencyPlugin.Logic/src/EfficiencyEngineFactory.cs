/*
 * Builds a fresh EfficiencyEngine that holds two default vendors and seven named use-case presets.
 * BuildEngine drains both iterators with ToList, so each engine owns its own vendor and factory
 * objects. Each preset pairs a name with a FactoryMethod lambda that gets n and returns a newly
 * configured use case on every call, so editing one result never changes later ones.
 */
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public static class EfficiencyEngineFactory
	{
		private const string FileSharingUseCaseName = "File Sharing";
		private const string DatabaseUseCaseName = "Database";
		private const string MessagingUseCaseName = "Messaging";
		private const string VirtualizationCaseName = "Virtualization";
		private const string OtherUseCaseName = "Other";
		private const string EngineeringUseCaseName = "Engineering";
		private const string ApplicationDevUseCaseName = "Application Development";

		public static EfficiencyEngine BuildEngine()
		{
			// ModifiedByUser starts false. ToList runs each iterator once, because enumerating one
			// again would create new, separate instances.
			return new EfficiencyEngine
			{
				ModifiedByUser = false,
				UseCaseFactories = DefaultUseCaseFactories().ToList(),
				Vendors = DefaultVendors().ToList()
			};
		}

		/// <summary>
		/// A lazy iterator that yields two new vendor objects in this fixed order on each
		/// enumeration.
		/// </summary>
		public static IEnumerable<IVendor> DefaultVendors()
		{
			yield return new GaldaLorVendor();
			yield return new UnOptimizedGaldaLorVendor();

		}

		public static IEnumerable<IUseCaseFactory> DefaultUseCaseFactories()
		{
			// Unlike the other presets, this lambda does not pass n on and sets no rates or
			// provisioning options here.
			yield return new UseCaseFactory
			{
    			Name = FileSharingUseCaseName,
    			FactoryMethod = (n) =>
    			{
    				return new FileSharingUseCase();
    			}
			};

			yield return new UseCaseFactory
			{
    			Name = DatabaseUseCaseName,
    			FactoryMethod = (n) =>
    			{
    					// This is the only preset with non-default provisioning: two clones,
    					// compression on and deduplication off. InternalDuplication_Percent is 0,
    					// so the combined figure equals compression, 65.
    					return new GenericUseCase(n)
    					{
    						BlockTurnOverPerActiveDay_Percent = 1.0M,
    						DataGrowthPerYear_Percent = 30,
    						InternalDuplication_Percent = 0,
    						Compression_Percent = 65,
    						DeduplicationPlusCompression_Percent = 65,
    						DataSize_TiB = 2.0M,
    						WorkloadProvisioningOptions =  new UseCaseProvisioningOptions() {
    							GaldaLor_CloneCountForFullWorkoad = 2, GaldaLor_UseDeDuplication = false, GaldaLor_UseCompression = true
    						}
    					};
    			}
			};

			yield return new UseCaseFactory
			{
    			Name = MessagingUseCaseName,
    			FactoryMethod = (n) =>
    			{
    					// Messaging's 10% duplication and 35% compression give a combined 40%,
    					// which is set directly rather than computed.
    					return new GenericUseCase(n)
    					{
    						BlockTurnOverPerActiveDay_Percent = 5.6M,
    						DataGrowthPerYear_Percent = 30,
    						InternalDuplication_Percent = 10,
    						Compression_Percent = 35,
    						DeduplicationPlusCompression_Percent = 40,
    						DataSize_TiB = 2.0M,
    						WorkloadProvisioningOptions = new UseCaseProvisioningOptions()
    					};
    			}
			};

			yield return new UseCaseFactory
			{
				Name = VirtualizationCaseName,
				FactoryMethod = (n) =>
				{
						// Virtualization has the highest duplication, 70, and a 10 TiB default
						// size, against 2 TiB for Database and Messaging.
						return new GenericUseCase(n)
						{
							BlockTurnOverPerActiveDay_Percent = .5M,
							DataGrowthPerYear_Percent = 30,
							InternalDuplication_Percent = 70,
							Compression_Percent = 55,
							DeduplicationPlusCompression_Percent = 70,
							DataSize_TiB = (decimal) 10.0,
							WorkloadProvisioningOptions = new UseCaseProvisioningOptions()
						};
				}
			};

			yield return new UseCaseFactory
			{
    			Name = OtherUseCaseName,
    			FactoryMethod = (n) =>
    			{
    					// Other sets turnover and yearly growth to 0.
    					return new GenericUseCase(n)
    					{
    						BlockTurnOverPerActiveDay_Percent = 0,
    						DataGrowthPerYear_Percent = 0,
    						InternalDuplication_Percent = 30,
    						Compression_Percent = 40,
    						DeduplicationPlusCompression_Percent = 50,
    						DataSize_TiB = (decimal) 10.0,
    						WorkloadProvisioningOptions = new UseCaseProvisioningOptions()
    					};
    			}
			};

			yield return new UseCaseFactory
			{
    			Name = EngineeringUseCaseName,
    			FactoryMethod = (n) =>
    			{
    					return new GenericUseCase(n)
    					{
    						BlockTurnOverPerActiveDay_Percent = 1,
    						DataGrowthPerYear_Percent = 30,
    						InternalDuplication_Percent = 30,
    						Compression_Percent = 55,
    						DeduplicationPlusCompression_Percent = 75,
    						DataSize_TiB = (decimal) 10.0,
    						WorkloadProvisioningOptions = new UseCaseProvisioningOptions()
    					};
    			}
			};

			yield return new UseCaseFactory
			{
    			Name = ApplicationDevUseCaseName,
    			FactoryMethod = (n) =>
    			{
    				// Application Development sets all three reduction rates to 0.
    				return new GenericUseCase(n)
    				{
    					BlockTurnOverPerActiveDay_Percent = .5M,
    					DataGrowthPerYear_Percent = 30,
    					InternalDuplication_Percent = 0,
    					Compression_Percent = 0,
    					DeduplicationPlusCompression_Percent = 0,
    					DataSize_TiB = (decimal) 10.0,
    					WorkloadProvisioningOptions = new UseCaseProvisioningOptions()
    				};
    			}
			};
		}
	}
}
