/*
 * Wraps the inherited background section loader so a caller sets one SectionLoadOptions object and
 * then calls Load with no arguments. That object supplies both the report row to load and the
 * filter settings for the base Load.
 */
using System;
using System.Security;
using System.Security.Cryptography;
using com.galdalor.pelnevan.synergy.AsupWrangler;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
	[Obsolete("Switch to LoadsAsupSectionsFromIntranetRepositoryInBackground.")]
	public class BackgroundAsupSectionLoader : LoadsAsupSectionsFromIntranetRepositoryInBackground
	{
		public BackgroundAsupSectionLoader()
			: base()
		{

		}

		/// <summary>
		/// Creates the loader within the given container.
		/// </summary>
		/// <param name="container"></param>
		public BackgroundAsupSectionLoader(System.ComponentModel.IContainer container)
			: base(container)
		{
		}

		/// <summary>
		/// Description of the load request.
		/// </summary>

		public SectionLoadOptions SectionLoadOptions { get; set; }

		/// <summary>
		/// Loads the sections described by SectionLoadOptions.
		/// </summary>
		public void Load()
		{
			// SectionLoadOptions must be set before this call, because its Asup property is read
			// here.
			Load(this.SectionLoadOptions.Asup, SectionLoadOptions);
		}
	}
}
