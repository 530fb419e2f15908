/*
 * Reads the volume status section (moved here from the older tree's ParsesAsup.cs): one volume
 * header line, then status and option continuation lines until the containing-aggregate line,
 * where it writes the volume row. Autodelete and autosize blocks are gathered separately and
 * stored on the most recently read volume.
 */
using System.Linq;
using AggregateRow = GaldaLor.Synergy.Model.Portability.PortableModel.AggregateRow;
using VolumeRow = GaldaLor.Synergy.Model.Portability.PortableModel.VolumeRow;

namespace GaldaLor.Synergy.Asup.Parsing
{
	/// <summary>
	/// Reads one volume header line, then gathers status and option continuation lines until the
	/// containing-aggregate line, where it writes the volume row. Autodelete and autosize blocks
	/// are gathered separately and stored on the most recently read volume.
	/// </summary>
	public class ParsesVolStatus : ParsesAsupSections
	{
		/// <summary>
		/// State of the volume being read. Status and options grow as continuation lines are
		/// appended.
		/// </summary>
		string volumeName;          
		string volumeState;         
		string volumeStatus;        
		string volumeOptions;

		/// <summary>
		/// Settings gathered for the current autodelete or autosize block, reset to null at each
		/// block header.
		/// </summary>
		string volumeAutoDeleteSettings;
		string volumeAutoSizeSettings;

		public ParsesVolStatus(AsupParser parser, string volStatus)
			: base(parser, volStatus)
		{
			NextLineHandler = LookForVolumeDetails;
		}

		void LookForVolumeDetails(string line)
		{
			if (line == null) {
				return;
			}
			
			// Block headers are checked before the volume pattern, so a header line is never read
			// as a volume.
			if (line.Contains("Snapshot autodelete settings for")) {
				volumeAutoDeleteSettings = null;
				NextLineHandler = LookForVolumeAutoDeleteSettings;
			} else if (line.Contains("Volume autosize settings")){
				volumeAutoSizeSettings = null;
				NextLineHandler = LookForVolumeAutoSizeSettings;
			} else {
				ExtractVolumeInfo(line.Trim());
			}
		}

		void ExtractVolumeInfo(string line)
		{
			var match = Expressions.VolStatus.LookForVolumeDetails.Match(line);
			if (!match.Success) {
				return;
			}

			volumeName = match.Groups["vol"].ToString().Trim();
			volumeState = match.Groups["state"].ToString().Trim();
			volumeStatus = match.Groups["status"].ToString().Trim();
			volumeOptions = match.Groups["options"].ToString().Trim();

			// The comparison ignores case. Any state other than online only adds a warning, and
			// the volume is still parsed.
			if (volumeState.ToLower() != "online") {
				Messenger.AddWarning("volume in restricted, iron_restricted, or offline state ({0} is {1})", volumeName, volumeState);
			} 

			NextLineHandler = LookForStatusAndOptions;
		}

		void LookForStatusAndOptions(string line)
		{
			if (line == null) {
				return;
			}

			var match = Expressions.VolStatus.LookForContainingAggregate.Match(line);
			if (match.Success) {
				// The flex check runs first. A traditional volume is listed and left out of the
				// model when the user agrees to go on, and refused otherwise.
				if (!volumeStatus.Contains("flex")) {
					Parser.TraditionalVolumesList[volumeName] = string.Empty;
					if (!Parser.AskToContinueParsingWhenTraditionalVolExists()) {
						throw Messenger.MakeRefusalException("traditional volumes not supported ({0} != flex)", volumeName);
					}
					NextLineHandler = LookForVolumeDetails;
					return;
				} else if (match.Groups["aggr"].Value == string.Empty || match.Groups["aggr"].Value == "<N/A>") {
					throw Messenger.MakeRefusalException("can't find owning aggregate ({0})", volumeName);
				}
				InsertVolumeRow(match.Groups["aggr"].Value);
				// After the volume row is written, the next line is read as a possible new volume
				// or block header.
				NextLineHandler = LookForVolumeDetails;
			} else {
				ExtractStatusAndOptions(line.Trim());
			}
		}

		void ExtractStatusAndOptions(string line)
		{
			var match = Expressions.VolStatus.LookForVolumeStatusAndOptions.Match(line);
			if (!match.Success) {
				return;
			}

			var extraStatus = match.Groups["status"].ToString().Trim();
			var extraOptions = match.Groups["options"].ToString().Trim();
			// Empty pieces are skipped so that no stray separators are added.
			if (extraStatus != string.Empty) {
				AppendVolumeStatusWithCommaIfNecessary(extraStatus);
			}
			if (extraOptions != string.Empty) {
				AppendVolumeOptionWithCommaIfNecessary(extraOptions);
			}
		}

		/// <summary>
		/// Joins with a single space after a trailing comma and with ", " otherwise, so "a," plus
		/// "b" and "a" plus "b" both give "a, b".
		/// </summary>
		void AppendVolumeStatusWithCommaIfNecessary(string volStatus) {
			if (volumeStatus.EndsWith(",")) {
				volumeStatus += " " + volStatus;
			} else {
				volumeStatus += ", " + volStatus;
			}
		}

		void AppendVolumeOptionWithCommaIfNecessary(string volOption) {
			if (volumeOptions.EndsWith(",")) {
				volumeOptions += " " + volOption;
			} else {
				volumeOptions += ", " + volOption;
			}
		}

		void InsertVolumeRow(string aggrName)
		{
			// Creates the aggregate when the volume section comes first. ParsesSysConfigR later
			// reuses it because both match on name and controller.
			var aggregateRow = FindAggregateOnOurController(aggrName);
			if (aggregateRow == null) {
				aggregateRow = CreateAggregateOnOurController (aggrName);
			}
			
			var volumeRow = FindExistingVolumeOwnedByOurController(volumeName);
			if (volumeRow == null) {
				volumeRow = PortableModel.Volume.NewVolumeRow();
				volumeRow.Name = volumeName;
				volumeRow.ControllerId = SendingController.ControllerId;
				PortableModel.Volume.AddVolumeRow(volumeRow);
			}
			// Status and options are written only while still null, so the first parse of a volume
			// keeps its values. The aggregate link is always overwritten.
			if (volumeRow.IsCommaDelimitedStatusNull()) {
				volumeRow.CommaDelimitedStatus = volumeStatus;
			}
			if (volumeRow.IsCommaDelimitedOptionsNull()) {
				volumeRow.CommaDelimitedOptions = volumeOptions;
			}
			volumeRow.AggregateId = aggregateRow.AggregateId;
		}

		AggregateRow FindAggregateOnOurController(string aggrName)
		{
			var aggregates = from a in PortableModel.Aggregate.Cast<AggregateRow>()
					where a.ControllerId == SendingController.ControllerId
					select a;
			return (from a in aggregates where a.Name.Equals(aggrName) select a).FirstOrDefault();
		}
		
		AggregateRow CreateAggregateOnOurController(string aggrName)
		{
			var aggregateRow = PortableModel.Aggregate.NewAggregateRow();
			aggregateRow.Name = aggrName;
			aggregateRow.ControllerId = this.SendingController.ControllerId;
			PortableModel.Aggregate.AddAggregateRow(aggregateRow);
			return aggregateRow;
		}
		
		/// <summary>
		/// An empty or null line ends the block and stores the gathered settings on the volume
		/// named in volumeName, which is the last volume read, not the name in the block header.
		/// </summary>
		void LookForVolumeAutoDeleteSettings(string line)
		{
			if (string.IsNullOrEmpty(line))
			{
				SetVolumeAutoDeleteSettings();
				return;
			}
			
			var match = Expressions.VolStatus.LookForVolumeAutoDeleteAndSizeSettings.Match(line);
			if (!match.Success) {
				// specific vol auto delete support is only 7.3.1 and later.
				// in iter 7.3.0 and earlier, vol auto delete was system wide. use toggle-vol-auto-delete to turn it
				// so the next line after the header is actually the first volume.
				SetVolumeAutoDeleteSettings();
				// The line that did not match is handed to the volume phase, so the first volume
				// after a header-only block is not lost.
				LookForVolumeDetails(line);
				return;
			}			

			var settings = match.Groups["settings"].ToString().Trim();
			if (settings != string.Empty) {
				AppendAutoDeleteSettingsWithCommaIfNecessary(settings);
			}
		}

		void AppendAutoDeleteSettingsWithCommaIfNecessary(string settings)
		{
			// The first piece is stored as it is, and later pieces are joined with the same comma
			// rule used for status.
			if (string.IsNullOrEmpty(volumeAutoDeleteSettings))
			{
				volumeAutoDeleteSettings = settings;
			}
			else if (volumeAutoDeleteSettings.EndsWith(",")) 
			{
				volumeAutoDeleteSettings += " " + settings;
			} 
			else 
			{
				volumeAutoDeleteSettings += ", " + settings;
			}
		}

		void LookForVolumeAutoSizeSettings(string line)
		{
			// Works like the autodelete handler, but writes the autosize column.
			if (string.IsNullOrEmpty(line))
			{
				SetVolumeAutoSizeSettings();
				return;
			}
			
			var match = Expressions.VolStatus.LookForVolumeAutoDeleteAndSizeSettings.Match(line);
			if (!match.Success) {
				// specific vol auto size support is only 7.3.1 and later.
				// in iter 7.3.0 and earlier, vol auto size was system wide.
				// so the next line after the header is actually the first volume.
				SetVolumeAutoSizeSettings();
				LookForVolumeDetails(line);
				return;
			}			

			var settings = match.Groups["settings"].ToString().Trim();
			if (settings != string.Empty) {
				AppendAutoSizeSettingsWithCommaIfNecessary(settings);
			}
		}

		void AppendAutoSizeSettingsWithCommaIfNecessary(string settings)
		{
			if (string.IsNullOrEmpty(volumeAutoSizeSettings))
			{
				volumeAutoSizeSettings = settings;
			} 
			else if (volumeAutoSizeSettings.EndsWith(","))
			{
				volumeAutoSizeSettings = volumeAutoSizeSettings + " " + settings;
			} 
			else
			{
				volumeAutoSizeSettings = volumeAutoSizeSettings + ", " + settings;
			}
		}
		
		/// <summary>
		/// Only rows with a non-null ControllerId equal to the sender's are considered, and names
		/// are matched case-sensitively.
		/// </summary>
		VolumeRow FindExistingVolumeOwnedByOurController (string volumeName)
		{
			return (from vr in PortableModel.Volume.Cast<VolumeRow>()
					where !vr.IsControllerIdNull() && vr.ControllerId == SendingController.ControllerId
					select vr
				).Where(vr => vr.Name.Equals(volumeName)
				).FirstOrDefault();
		}
		
		void SetVolumeAutoDeleteSettings()
		{
			// Does nothing if no volume with that name has been stored for this controller yet.
			var volumeRow = FindExistingVolumeOwnedByOurController (volumeName);
			if (volumeRow != null) {
				volumeRow.CommaDelimitedSnapshotAutoDeleteSettings = volumeAutoDeleteSettings;
			}
		}
		
		void SetVolumeAutoSizeSettings()
		{
			var volumeRow = FindExistingVolumeOwnedByOurController (volumeName);
			if (volumeRow != null) {
				volumeRow.CommaDelimitedVolAutoSizeSettings = volumeAutoSizeSettings;
			}
		}
	}
}
