namespace GaldaLor.Synergy.MyPortfolio.Model.Util {
	using System;
	using System.Collections.Generic;
	using System.IO;
	using System.Text;
	using System.Xml;
	using System.Xml.Serialization;

	public sealed class Serializer {
		/// <summary>
		/// Serialize entity to a XML text
		/// </summary>
		/// <param name="obj">Object to serialize</param>
		/// <returns>A string with XML representation</returns>
		public static string SeriablizeObjectToXMLString(object obj) {
			var settings = new XmlWriterSettings() { OmitXmlDeclaration = true, Indent = true };
			var ns = new XmlSerializerNamespaces();
			ns.Add(string.Empty, string.Empty);
			var stringBuilder = new StringBuilder();
			var writer = XmlWriter.Create(stringBuilder, settings);
			var s = new XmlSerializer(obj.GetType());
			s.Serialize(writer, obj, ns);
			writer.Flush();
			return stringBuilder.ToString();
		}

		public static XmlAttributes CreateXmlAttribute() {
			return new XmlAttributes() { XmlIgnore = true };
		}

		public static XmlAttributeOverrides CreateOverride(Type objectType, List<string> members, List<XmlAttributes> attributes) {
			var xOverrides = new XmlAttributeOverrides();

			var i = 0;
			foreach (var attr in attributes) {
				xOverrides.Add(objectType, members[i], attr);
				i++;
			}
			return xOverrides;
		}

		/// <summary>
		/// Serialize an entity to XML document and save it as fileName
		/// </summary>
		/// <param name="obj">Object to serialize</param>
		/// <param name="fileName">File name to save the serialize XML document</param>
		public static void SerializeObjectToXMLFile(Object obj, string fileName, XmlAttributeOverrides overrides) {
			using (FileStream stream = File.Open(fileName, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)) {
				SerializeObjectToXMLStream(obj, overrides, stream);
				stream.Close();
			}
		}

		/// <summary>
		/// Serialize an entity to XML document using xml attribte overrides
		/// </summary>
		/// <param name="obj">Object to serialize</param>
		/// <param name="overrides">attribute overrides provided for different object</param>
		/// <returns>A byte array which represents the serialized XML document</returns>
		public static byte[] SerializeObjectToXMLBytes(Object obj, XmlAttributeOverrides overrides) {
			using (var stream = new MemoryStream()) {
				SerializeObjectToXMLStream(obj, overrides, stream);
				return stream.ToArray();
			}
		}

		private static void SerializeObjectToXMLStream(object obj, XmlAttributeOverrides overrides, Stream stream) {
			var serializer = new XmlSerializer(obj.GetType(), overrides);
			var settings = new XmlWriterSettings() { OmitXmlDeclaration = true, Indent = true };
			var ns = new XmlSerializerNamespaces();
			ns.Add(string.Empty, string.Empty);
			using (var writer = XmlWriter.Create(stream, settings)) {
				serializer.Serialize(writer, obj, ns);
				writer.Flush();
			}
		}

		/// <summary>
		/// Create an entity from serialized XML document
		/// </summary>
		/// <typeparam name="T">Type of the entity</typeparam>
		/// <param name="fileName">File name with XML document</param>
		/// <returns>Return the created entity, need to cast before use</returns>
		public static T DeserializeObjectFromXmlFile<T>(String fileName) {
			T obj;
			var serlizer=new XmlSerializer(typeof(T));
			using (var txtReader = new XmlTextReader(fileName)) {
				txtReader.XmlResolver = null;
				obj=(T)serlizer.Deserialize(txtReader);
			}
			return obj;
		}

		/// <summary>
		/// Create an entity from serialized XML document
		/// </summary>
		/// <typeparam name="T">Type of the entity</typeparam>
		/// <param name="stream">memory stream</param>
		/// <returns>Return the created entity, need to cast before use</returns>
		public static T DeserializeObjectFromStream<T>(Stream stream) {
			T obj;
			var serlizer = new XmlSerializer(typeof(T));
			using (var txtReader = new XmlTextReader(stream)) {
				txtReader.XmlResolver = null;
				obj = (T)serlizer.Deserialize(txtReader);
			}
			return obj;
		}
	}
}
