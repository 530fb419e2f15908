/*
 * Deep-copies an object by round-tripping it through BinaryFormatter in memory. An AssemblyResolve
 * handler maps each requested assembly to a loaded one with the same short name.
 */
using System;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public static class ObjectHelper
	{
		/// <summary>
		/// Clone an object.  Make sure it is marked as [Serializable].  
		/// Call in code with: ObjectHelper.Clone<T>(originalObject)
		/// </summary>
		public static T Clone<T>(T originalObject)
		{
				AppDomain.CurrentDomain.AssemblyResolve -= new ResolveEventHandler(CurrentDomain_AssemblyResolve);
				AppDomain.CurrentDomain.AssemblyResolve += new ResolveEventHandler(CurrentDomain_AssemblyResolve);

				using (Stream stream = new MemoryStream())
				{
			    IFormatter formatter = new BinaryFormatter();
			    formatter.Serialize(stream, originalObject);
			    // Rewind so Deserialize reads from the first byte written.
			    stream.Seek(0, SeekOrigin.Begin);
			    return (T)formatter.Deserialize(stream);
				}
		}
		
		/// <summary>
		/// Resolves the error where Clone() is called from a dynamically-loaded assembly
		/// </summary>
		private static System.Reflection.Assembly CurrentDomain_AssemblyResolve(object sender, ResolveEventArgs args)
		{
				// in order to load resources that are written in other assemblies.
				string shortAssemblyName = args.Name.Split(',')[0];

				var assemblies = AppDomain.CurrentDomain.GetAssemblies();
				return assemblies.Where(row => row.FullName.Split(',')[0] == shortAssemblyName).FirstOrDefault();

		}
	}
}
