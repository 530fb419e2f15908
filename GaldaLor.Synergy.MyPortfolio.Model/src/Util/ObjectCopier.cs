/*
 * Deep-copies an object by binary-serializing it into memory and deserializing it back. The
 * serializable check comes before the null test, so even a null source of a non-serializable type
 * throws, while a null source otherwise returns default(T).
 */
namespace GaldaLor.Synergy.MyPortfolio.Model.Util {
	using System;
	using System.IO;	
	using System.Runtime.Serialization;
	using System.Runtime.Serialization.Formatters.Binary;

	public static class ObjectCopier {

		public static T Clone<T>(T source) {
			if (!typeof(T).IsSerializable) {
				throw new ArgumentException("The type must be serializable.", "source");
			}

			if (object.ReferenceEquals(source, null)) {
				return default(T);
			}

			IFormatter formatter = new BinaryFormatter();
			Stream stream = new MemoryStream();
			using (stream) {
				formatter.Serialize(stream, source);
				stream.Seek(0, SeekOrigin.Begin);
				return (T)formatter.Deserialize(stream);
			}
		}
	}
}
