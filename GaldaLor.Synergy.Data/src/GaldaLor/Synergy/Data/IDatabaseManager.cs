/*
 * The product database as the program's start-up loads it (LazyDataManagerLoader.DataManager).
 */
namespace GaldaLor.Synergy.Data
{
	public interface IDatabaseManager
	{
	}

	public partial class DM : IDatabaseManager
	{
	}
}
