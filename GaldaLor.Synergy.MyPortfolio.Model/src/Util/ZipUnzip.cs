/*
 * Writes a project, its scenario files and chosen attachments into a zip archive, and reads such
 * an archive back into a Project. UnZip walks the entries once and accepts the project only when
 * the manifest's product version matches the running build and its ProjectGUID matches the
 * project. The zip field is shared across calls and reassigned by Zip, UnZip and the password
 * check.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model.Saver.Util {
	using System;
	using System.Collections.Generic;
	using System.IO;
	using System.Linq;

	using Ionic.Zip;

	using com.galdalor.pelnevan.synergy.bootstrap;
	using GaldaLor.Synergy.MyPortfolio.Model.Util;

	/// <summary>
	/// A project export (.spz): Manifest.xml, MyPortfolio.xml (the project), one &lt;scenario GUID&gt;.scn
	/// per scenario file in storage and the attachments chosen for export. After UnZip the archive stays
	/// open, so the caller can read the scenario entries (Plugins) and the attachments (AttachmentEntries).
	/// </summary>
	public sealed class ZipUnzip {

		private ZipFile zip;
		private readonly string zipFileName;
		private readonly string password;
		/// <summary>
		/// Filled by UnZip with scenario GUID to its .scn entry, only for scenarios the imported
		/// project lists.
		/// </summary>
		public Dictionary<string, ZipEntry> Plugins { get; private set; }
		public List<ZipEntry> AttachmentEntries { get; private set; }

		public ZipUnzip(string zipFileName) : this(zipFileName, null) { }

		public ZipUnzip(string zipFileName, string password) {
			this.zipFileName = zipFileName;
			this.password = password;
		}

		public void Zip(object obj, IStoreNamedFiles storage) {
			try {
				// An existing archive at this path is opened for update, which is why entries are
				// checked before being added.
				using (zip = new ZipFile(zipFileName)) {
					if (!string.IsNullOrEmpty(password)) {
						// Set before any entry is added, so every entry written uses it.
						zip.Password = password;
					}
					AddToZip(obj, storage);
					zip.Save();
				}
			}
			catch { throw; }
		}

		private void AddToZip(object obj, IStoreNamedFiles storage) {
			if (obj is Project) {
				var project = obj as Project;
				AddProjectToZip(project, storage);
			}
		}

		private void AddProjectToZip(Project project, IStoreNamedFiles storage) {
			var manifest = CreateManifestObjet(project.GUID);
		    PersistAndAddToZip(manifest, "Manifest.xml");
		    PersistAndAddToZip(project, "MyPortfolio.xml");

			foreach (var scenario in project.Scenarios) {
		        // Import matches on this bare <GUID>.scn name; scenarios with no stored file are
		        // skipped.
		        string scenarioFileName = scenario.GUID + ".scn";
				CheckPluginDataFileForScenarioExistsAndAddToZip(scenarioFileName, storage);
			}

			// A null list counts as none; files missing on disk are skipped, and present ones go
			// to the archive root.
			foreach (var attachment in project.AttachmentsToExport ?? new List<Attachment>()) {
				if (File.Exists(attachment.FilePath)) {
					zip.UpdateFile(attachment.FilePath, string.Empty);
				}
			}
		}

        private Manifest CreateManifestObjet(string projectGUID) {			
			var manifest = new Manifest() { 
				MyPortfolioVersion = "1.0", 
				ProductVersion = GetSynergyVersion(), 
				ProjectGUID = projectGUID };
			
			return manifest;	
		}

		private string GetSynergyVersion() { return AssemblyUtil.Instance.GetSynergyVersion().ToString(); }

		private void PersistAndAddToZip(object obj, string fileName) {
			var buffer = Serializer.SeriablizeObjectToXMLString(obj);

			// Replaces a same-named entry rather than adding a second one.
			if (CheckIfZipFileContainsEntry(fileName)) {
				zip.UpdateEntry(fileName, buffer);
			}
			else {
				zip.AddEntry(fileName, buffer);
			}
		}

		private bool CheckIfZipFileContainsEntry(string fileName) {
			var data = zip.Entries.Where(e => e.FileName == fileName).SingleOrDefault();
			return !(data == null);
		}

		private void CheckPluginDataFileForScenarioExistsAndAddToZip(string scenarioFileName, IStoreNamedFiles storage) {
			// Storage yields full paths, so the match is on a path that contains the entry name.
			var pluginFile = storage.GetFileNames(false).SingleOrDefault(fileName => fileName.Contains(scenarioFileName));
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

		private byte[] StreamFileContents(string fileName) {
			var stream = new FileStream(fileName, FileMode.Open, FileAccess.Read);
			var buffer = new byte[stream.Length];
			stream.Read(buffer, 0, Convert.ToInt32(stream.Length));
			stream.Close();
			return buffer;
		}

		public bool CheckZipFileIsPasswordProtected() {
			// Returns true on the first encrypted entry; an archive with no entries reports false.
			using (zip = ZipFile.Read(zipFileName)) {
				foreach (var e in zip.Entries) {
					if (e.UsesEncryption) { return true; }
				}
			}
			return false;
		}

		/// <summary>
		/// BadPasswordException reaches the caller; any other failure, including an unreadable
		/// archive, yields null.
		/// </summary>
		public object UnZip<T>(string password) {
			try {
				zip = ZipFile.Read(zipFileName);
				if (zip != null) {
					// Recreated on every call, so results of an earlier UnZip are discarded.
					Plugins = new Dictionary<string, ZipEntry>();
					AttachmentEntries = new List<ZipEntry>();
					return ExtractZipFileContents<T>(password);
				}
			}
			catch (BadPasswordException) { throw; }
			catch (Exception) { return null; }

			return null;
		}

		private object ExtractZipFileContents<T>(string password) {
			if (typeof(T) == typeof(Project)) {
				return ExtractProjectContents(password);
			}
			return null;
		}

		private Project ExtractProjectContents(string password) {
			Manifest manifest = null;
			Project project = null;
			try {
				foreach (var e in zip.Entries) {
					var sr = new StreamReader(e.OpenReader(password));

					if (e.FileName == "Manifest.xml") {
						manifest = CheckManifestFileDetails(sr.BaseStream);
						// A manifest from another product version, or one that fails to parse,
						// rejects the whole archive.
						if (manifest == null) { return null; }
						continue;
					}

					if (e.FileName == "MyPortfolio.xml") {
						// Accepted only after Manifest.xml has been read, and only if its
						// ProjectGUID equals the project's GUID.
						project = CheckProjectFileDetails(sr.BaseStream, manifest);
						if (project == null) { return null; }
						continue;
					}

					// This step needs the project already read. A scenario or attachment entry
					// that comes before MyPortfolio.xml meets a null project, and the resulting
					// exception ends the import with null. Entries naming no listed scenario
					// become attachments.
					if (!CheckScenarioPluginFileDetails(e, project)) { AttachmentEntries.Add(e); }
				}
			}
			catch (BadPasswordException) { throw; }
			catch (Exception) { return null; }
			return project;
		}

		private Manifest CheckManifestFileDetails(Stream stream) {
			var manifest = GetPersistedObjectfromZip<Manifest>(stream);
			
			if (manifest == null || !string.Equals(manifest.ProductVersion, GetSynergyVersion())) {
				return null;
			}
			return manifest;
		}

		private Project CheckProjectFileDetails(Stream stream, Manifest manifest) {
			var project = GetPersistedObjectfromZip<Project>(stream);
			if (manifest == null || project == null || !string.Equals(project.GUID, manifest.ProjectGUID)) {
				return null;
			}
			return project;
		}

		private bool CheckScenarioPluginFileDetails(ZipEntry entry, Project project) {
			var scenario = project.Scenarios.Where(s => entry.FileName == s.GUID + ".scn").SingleOrDefault();
			if (scenario != null) {
				// A second entry for the same scenario makes Add throw, which ends the import with
				// null.
				Plugins.Add(scenario.GUID, entry);
				return true;
			}
			return false;
		}

		private T GetPersistedObjectfromZip<T>(Stream stream) {
			return Serializer.DeserializeObjectFromStream<T>(stream);
		}
	}
}
