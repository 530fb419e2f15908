/*
 * Lists the section skipping modes, numbered from zero in declaration order. SectionLoadOptions
 * converts these numbers directly, so reordering the members changes which mode is selected.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
	[Obsolete("Switch to AsupFetch.SectionSkipOptions.")]
	public enum SectionSkipOptions
	{
		SkipNothing,

		/// <summary>
		/// Skips compressed files.
		/// </summary>
		SkipCompressedOnly,

		/// <summary>
		/// Skips:
		/// <para>- Compressed files</para>
		/// <para>- repository.tgz</para>
		/// <para>- raid_stats_l.txt</para>
		/// </summary>
		SkipUsualSuspects,

		LoadSpecifiedSections,

		LoadOnlySpecifiedSections
	};
}
