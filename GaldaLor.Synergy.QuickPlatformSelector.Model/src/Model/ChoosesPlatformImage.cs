/*
 * Maps a platform model row to a WPF picture by trying the model name, then its family name, then
 * a generic 3U or 6U picture chosen by rack height, and returns null when nothing matches. All
 * pictures are converted once into one shared static dictionary before the first lookup, so each
 * call is only dictionary reads.
 */
using System;
using System.Collections.Generic;
using System.Windows.Media.Imaging;
using com.galdalor.pelnevan.synergy.dbapi20.DM;
using GaldaLor.Synergy.QuickPlatformSelector.Util;

namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
	[Serializable]
	public static class ChoosesPlatformImage
	{
		private static PlatformImages platformImages = new PlatformImages();

		/// <summary>
		/// The model name wins over the family name: a model named "FAS3100" in family "FAS3000"
		/// gets the FAS3100 picture.
		/// </summary>
		public static BitmapImage ChooseImage(PlatformModelRow modelRow)
		{
			if (platformImages.ContainsKey(modelRow.Name))
				return platformImages[modelRow.Name];

			if (platformImages.ContainsKey(modelRow.PlatformFamilyRow.Name))
				return platformImages[modelRow.PlatformFamilyRow.Name];


			// Rack units are read only when that column has a value, and any height other than 3
			// or 6 gets no picture.
			if (modelRow.IsRackUnitsNull() == false)
			{
				if (modelRow.RackUnits == 3 && platformImages.ContainsKey(PlatformImages.Generic3uKey))
					return platformImages[PlatformImages.Generic3uKey];

				if (modelRow.RackUnits == 6 && platformImages.ContainsKey(PlatformImages.Generic6uKey))
					return platformImages[PlatformImages.Generic6uKey];
			}

			return null;
		}
	}

	internal class PlatformImages : Dictionary<string, BitmapImage>
	{
		public BitmapImage Generic3U { get { return this[Generic3uKey]; } }
		public BitmapImage Generic6U { get { return this[Generic6uKey]; } }

		public const string Generic3uKey = "Generic3U";
		public const string Generic6uKey = "Generic6U";

		/// <summary>
		/// Keys match case-sensitively, and Add throws on a duplicate key, so each name can appear
		/// only once.
		/// </summary>
		public PlatformImages()
		{
			Add("FAS200", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS200));
			Add("FAS2000", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS2020));
			Add("FAS2020", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS2020));
			Add("FAS2520", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS2050));
			Add("FAS3000", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS3000));
			Add("FAS3100", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS3100));
			Add("FAS6000", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS6000));
			Add("FAS900", ImageConverter.ConvertImageToWPF(Properties.Resources.FAS900));
			Add("V3000", ImageConverter.ConvertImageToWPF(Properties.Resources.V3000));
			Add(Generic3uKey, ImageConverter.ConvertImageToWPF(Properties.Resources.GenericPlatform3U));
			Add(Generic6uKey, ImageConverter.ConvertImageToWPF(Properties.Resources.GenericPlatform6U));
		}
	}
}
