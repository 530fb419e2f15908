/*
 * Writes a backup of an open scenario every few minutes while its window is open: the scenario
 * store is put in backup mode and the scenario's own saver writes it, so the copy lands in the
 * backup folder under the scenario's file name. At the next start CheckForScenarioBackup offers
 * such copies for restore. The write runs on the thread that started the auto-save (the window's),
 * so it never meets a regular save half way. The older framework's AutoSaveBackupFile (019) does
 * the same for its portfolio file.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;
	using System.Threading;

	public class AutoSaveBackupFile {
		private static readonly TimeSpan BackupInterval = TimeSpan.FromMinutes(5);
		private Timer timer;

		public void StartAutoSave(IPersistScenarios persistScenarios, ModelAndSaver modelAndSaver) {
			var context = SynchronizationContext.Current;
			timer = new Timer(state => {
				if (context != null) { context.Post(s => SaveBackup(persistScenarios, modelAndSaver), null); }
				else { SaveBackup(persistScenarios, modelAndSaver); }
			}, null, BackupInterval, BackupInterval);
		}

		private static void SaveBackup(IPersistScenarios persistScenarios, ModelAndSaver modelAndSaver) {
			try {
				persistScenarios.IsBackup = true;
				modelAndSaver.Saver.Save(modelAndSaver.Model.Identifier);
			}
			catch (Exception) {
				// As in 019, a backup that can't be written is skipped; the next interval tries again.
			}
			finally {
				persistScenarios.IsBackup = false;
			}
		}

		public void CloseAutoSave() {
			if (timer != null) { timer.Dispose(); }
		}
	}
}
