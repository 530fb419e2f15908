namespace GaldaLor.Synergy.MyPortfolio.Model.Util {
	using System;
	using System.Collections.Generic;
	using System.IO;
	using System.Linq;
	using System.Runtime.Serialization.Formatters.Binary;

	using Ionic.Zip;

	using com.galdalor.pelnevan.synergy.bootstrap;

	public sealed class ZipUnzip {

		private static ZipFile zip;
		public static Dictionary<string, Dictionary<string, object>> Plugins { get; private set; }

		public static void Zip(string zipFileName, string password, object obj, IStoreNamedFiles storage) {
			try {
				using (zip = new ZipFile(zipFileName)) {
					if (!string.IsNullOrEmpty(password)) {
						zip.Password = password;
					}
					AddToZip(obj, storage);
					zip.Save();
				}
			}
			catch { throw; }
		}

		private static void AddToZip(object obj, IStoreNamedFiles storage) {
			if (obj is Project) {
				var project = obj as Project;
				AddProjectToZip(project, storage);
			}
		}

		private static void AddProjectToZip(Project project, IStoreNamedFiles storage) {
			var manifest = CreateManifestObjet(project.GUID);
		    PersistAndAddToZip(manifest, "Manifest.xml");
		    PersistAndAddToZip(project, "MyPortfolio.xml");

			foreach (var scenario in project.Scenarios) {
		        string scenarioFileName = scenario.GUID + ".scn";
				CheckPluginDataFileForScenarioExistsAndAddToZip(scenarioFileName, storage);
			}
		}

        private static Manifest CreateManifestObjet(string projectGUID) {			
			var manifest = new Manifest() { 
				MyPortfolioVersion = "1.0", 
				ProductVersion = GetSynergyVersion(), 
				ProjectGUID = projectGUID };
			
			return manifest;	
		}

		private static string GetSynergyVersion() { return AssemblyUtil.Instance.GetSynergyVersion().ToString(); }

		private static void PersistAndAddToZip(object obj, string fileName) {
			var buffer = Serializer.SeriablizeObjectToXMLString(obj);

			if (CheckIfZipFileContainsEntry(fileName)) {
				zip.UpdateEntry(fileName, buffer);
			}
			else {
				zip.AddEntry(fileName, buffer);
			}
		}

		private static bool CheckIfZipFileContainsEntry(string fileName) {
			var data = zip.Entries.Where(e => e.FileName == fileName).SingleOrDefault();
			return !(data == null);
		}

		private static void CheckPluginDataFileForScenarioExistsAndAddToZip(string scenarioFileName, IStoreNamedFiles storage) {
			var pluginFile = storage.GetFileNames().SingleOrDefault(fileName => fileName.Contains(scenarioFileName));
			if (pluginFile != null) {
				var data = StreamFileContents(pluginFile);

				if (CheckIfZipFileContainsEntry(scenarioFileName)) {
					zip.UpdateEntry(scenarioFileName, data);
				}
				else {
					zip.AddEntry(scenarioFileName, data);
				}
			}
		}

		private static byte[] StreamFileContents(string fileName) {
			var stream = new FileStream(fileName, FileMode.Open, FileAccess.Read);
			var buffer = new byte[stream.Length];
			stream.Read(buffer, 0, Convert.ToInt32(stream.Length));
			stream.Close();
			return buffer;
		}

		public static bool CheckZipFileIsPasswordProtected(string fileName) {
			using (zip = ZipFile.Read(fileName)) {
				foreach (var e in zip.Entries) {
					if (e.UsesEncryption) { return true; }
				}
			}
			return false;
		}

		public static object UnZip<T>(string fileName, string password) {
			try {
				using (zip = ZipFile.Read(fileName)) {
					if (zip != null) {
						Plugins = new Dictionary<string, Dictionary<string, object>>();
						return ExtractZipFileContents<T>(password);
					}
				}
			}
			catch (BadPasswordException) { throw; }
			catch (Exception) { return null; }

			return null;
		}

		private static object ExtractZipFileContents<T>(string password) {
			if (typeof(T) == typeof(Project)) {
				return ExtractProjectContents(password);
			}
			return null;
		}

		private static Project ExtractProjectContents(string password) {
			Manifest manifest = null;
			Project project = null;
			try {
				foreach (var e in zip.Entries) {
					var sr = new StreamReader(e.OpenReader(password));

					if (e.FileName == "Manifest.xml") {
						manifest = CheckManifestFileDetails(sr.BaseStream);
						if (manifest == null) { return null; }
						continue;
					}

					if (e.FileName == "MyPortfolio.xml") {
						project = CheckProjectFileDetails(sr.BaseStream, manifest);
						if (project == null) { return null; }
						continue;
					}

					if (!CheckScenarioPluginFileDetails(sr.BaseStream, project, e.FileName)) { return null; }
				}
			}
			catch (BadPasswordException) { throw; }
			catch (Exception) { return null; }
			return project;
		}

		private static Manifest CheckManifestFileDetails(Stream stream) {
			var manifest = GetPersistedObjectfromZip<Manifest>(stream);
			
			if (manifest == null || !string.Equals(manifest.ProductVersion, GetSynergyVersion())) {
				return null;
			}
			return manifest;
		}

		private static Project CheckProjectFileDetails(Stream stream, Manifest manifest) {
			var project = GetPersistedObjectfromZip<Project>(stream);
			if (manifest == null || project == null || !string.Equals(project.GUID, manifest.ProjectGUID)) {
				return null;
			}
			return project;
		}

		private static bool CheckScenarioPluginFileDetails(Stream stream, Project project, string fileName) {
			var scenario = project.Scenarios.Where(s => fileName.Contains(s.GUID)).SingleOrDefault();
			if (scenario != null) {
				var formatter = new BinaryFormatter();
				var data = (Dictionary<string, object>)formatter.Deserialize(stream);
				Plugins.Add(scenario.GUID, data);
				return true;
			}
			return false;
		}

		private static T GetPersistedObjectfromZip<T>(Stream stream) {
			return Serializer.DeserializeObjectFromStream<T>(stream);
		}
	}
}
