/*
 * The Importer plug-in of the VB host. The host shows its menu item under File (by this id) and the
 * item opens ImporterForm as a tab; My Portfolio reopens the data it saved in the same form.
 */
using System;
using System.Drawing;
using com.galdalor.pelnevan.synergy.pluginAPI;

namespace com.galdalor.pelnevan.synergy.plugins.importer
{
    public class ImporterPlugin : SynergyPlugin
    {
        public override string getPluginId()
        {
            return "com.galdalor.pelnevan.synergy.plugins.importer";
        }

        public override string getPluginName()
        {
            return "Importer";
        }

        public override Type getFormType()
        {
            return typeof(ImporterForm);
        }

        public override Bitmap getMenuItemBitmap()
        {
            return (Bitmap)SynergyImages.myPortfolioImages.Images[(int)SynergyImages.MyPortfolioImage.AsupIcon];
        }
    }
}
