/*
 * Creates and loads scenario models backed by SimpleStorageForModels, whose serialized bytes live
 * in <guid>.scn files in the shared storage. Each ModelAndSaver holds a closure over that model's
 * backing store. Save serializes that store and writes it under the Guid passed in, going to the
 * backup folder when IsBackup is set.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;
	using System.ComponentModel.Composition;
	using System.IO;
	using System.Linq;

	using Core.ModelSupport;
	using Plugin.Interfaces;
	using GaldaLor.Synergy.Model.Things;

	[Export(typeof(IPersistScenarios))]
	public class PersistsScenariosToLocalDisk : IPersistScenarios {
		private readonly IStoreNamedFiles storage;

		[ImportingConstructor]
		public PersistsScenariosToLocalDisk([Import("MyPortfolioFileStorage", typeof(IStoreNamedFiles))] IStoreNamedFiles storage) {
			this.storage = storage;
		}

		/// <summary>
		/// Read when each save runs, not when the saver is built, so changing it affects savers
		/// already handed out.
		/// </summary>
		public bool IsBackup { get; set; }

		public string GetOldestBackupFile(Guid identifier) {
			// Returns the backup file whose path contains the Guid text and has the earliest write
			// time, or null if there is none.
			return storage.GetFileNames(true).Where(file => file.Contains(identifier.ToString())).OrderBy(File.GetLastWriteTime).FirstOrDefault();
		}

		public ModelAndSaver LoadScenario(Guid identifier) {
			string fileName = GetFileName(identifier);


			var storage = new SimpleStorageForModels();

			// A missing file is not an error: the model starts from empty storage yet keeps the
			// requested identifier.
			if (CheckFileExists(fileName)) {
				var bytes = this.storage.LoadFromFile(fileName);
				storage.DeserializeBackingStorage(bytes);
			}
			var model = new ScenarioModel(storage);
			model.Identifier = identifier;

			return BuildModelAndSaver(storage, model);
		}

		private static string GetFileName(Guid identifier) { return String.Format("{0}.scn", identifier.ToString());}

		private bool CheckFileExists(string fileName) {
			var data = storage.GetFileNames(false).SingleOrDefault(file => file.Contains(fileName));
			return !(data == null);
		}

		public ModelAndSaver CreateBlankScenario() {
			var storage = new SimpleStorageForModels();
			var model = new ScenarioModel(storage);

			return BuildModelAndSaver(storage, model);
		}

		private ModelAndSaver BuildModelAndSaver(SimpleStorageForModels storage, ScenarioModel model) {
			string fileName = GetFileName(model.Identifier);

			Action<Guid> saveAction = (identifier) => {
				var buffer = storage.SerializeBackingStorage();
				this.storage.SaveToFile(GetFileName(identifier), buffer, IsBackup);
			};

			var saver = new ComposableSaveController(saveAction);

			return new ModelAndSaver(model, saver);
		}
	}
}
