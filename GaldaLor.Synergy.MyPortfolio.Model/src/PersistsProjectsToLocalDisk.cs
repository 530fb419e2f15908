/*
 * Holds the project list in memory and mirrors it to MyPortfolio.xml in the main storage folder.
 * The list is loaded lazily, either at launch via INeedInitializationAtLaunch or on first use of
 * Add, Remove, Projects or PersistAll. It comes from the stored Project array, or starts empty
 * when no file exists. Add and Remove change the list, then PersistAll rewrites the whole index.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;
	using System.Collections.Generic;
	using System.Collections.ObjectModel;
	using System.ComponentModel.Composition;
	using System.IO;
	using System.Linq;

	using Plugin.Interfaces;
	using Util; 

	[Export(typeof(INeedInitializationAtLaunch))]
	[Export(typeof(IPersistProjects))]
	public class PersistsProjectsToLocalDisk : IPersistProjects, INeedInitializationAtLaunch{

		private const string MyPortfolioIndexFileName = "MyPortfolio.xml";
		private ObservableCollection<Project> projects;
		private ReadOnlyObservableCollection<Project> readOnlyProjects;
		private IStoreNamedFiles storage;

		[ImportingConstructor]
		public PersistsProjectsToLocalDisk([Import("MyPortfolioFileStorage", typeof(IStoreNamedFiles))] IStoreNamedFiles storage) {
			this.storage = storage;
		}

		void INeedInitializationAtLaunch.Initialize() { InitializeAfterCreationIfNecessary(); }

		/// <summary>
		/// Each field is built only while still null, so the index is read until one load succeeds
		/// and never after.
		/// </summary>
		private void InitializeAfterCreationIfNecessary() {
			if (projects == null) { projects = new ObservableCollection<Project>(LoadOrCreateInternalProjectsCollection()); }
			if (readOnlyProjects == null) { readOnlyProjects = new ReadOnlyObservableCollection<Project>(projects); }
		}

		private IEnumerable<Project> LoadOrCreateInternalProjectsCollection() {
			// Passing false selects the main folder, not the backup one.
			if (storage.HasFileNamed(MyPortfolioIndexFileName, false)) {
				try {
					byte[] buffer = storage.LoadFromFile(MyPortfolioIndexFileName);

					using (var stream = new MemoryStream(buffer)) {
						return Serializer.DeserializeObjectFromStream<Project[]>(stream);
					}
				}
				catch (Exception e) {
					// Read or parse failures become an ApplicationException; projects stays null,
					// so the next call retries the load.
					throw new ApplicationException("An error occurred while loading MyPortfolio.xml.  The file contains invalid data.", e);
				}
			}

			return Enumerable.Empty<Project>();
		}

		public void Add(Project project) {
			((INeedInitializationAtLaunch)this).Initialize();
			projects.Add(project);
			PersistAll();
		}

		public void Remove(Project project) {
			InitializeAfterCreationIfNecessary();

			foreach (var scenario in project.Scenarios) {
				// Storage returns full paths, so any main-folder file whose path contains the
				// scenario GUID matches; SingleOrDefault throws if several do.
				var filePath = storage.GetFileNames(false).Where(fileName => fileName.Contains(scenario.GUID)).SingleOrDefault();
				if (filePath != null) {
					File.Delete(filePath);
				}
			}
			projects.Remove(project);
			PersistAll();
		}

		public ICollection<Project> Projects {
			get {
				InitializeAfterCreationIfNecessary();
				return readOnlyProjects;
			}
		}

		public void PersistAll() {
			InitializeAfterCreationIfNecessary();
			using (var stream = new MemoryStream()) {
				byte[] buffer = Serializer.SerializeObjectToXMLBytes(projects.ToArray(), null);
				storage.SaveToFile(MyPortfolioIndexFileName, buffer, false);
			}
		}

		public override string ToString() {
			return "My Portfolio project storage";
		}
	}
}
