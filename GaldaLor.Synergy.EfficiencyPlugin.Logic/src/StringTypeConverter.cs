/*
 * Gives a property grid a fixed dropdown of supported release version strings, headed by Auto, for
 * one string property chosen by its descriptor name; every other property stays free text.
 */
using System;
using System.ComponentModel;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class StringTypeConverter : StringConverter
    {
        public override Boolean GetStandardValuesSupported(ITypeDescriptorContext context)
        {
            // Only the property with exactly this name gets a dropdown.
            if (context.PropertyDescriptor.Name.Equals("DataONTAPVersion"))
                return true;
            else
                return false;
        }

        public override Boolean GetStandardValuesExclusive(ITypeDescriptorContext context)
        {
            // Exclusive means the user must pick a listed value and cannot type one.
            return true;
        }

        public override TypeConverter.StandardValuesCollection GetStandardValues(ITypeDescriptorContext context)
        {
            // A fresh PlatformChooser has no model or release chosen, so the list depends only on
            // its starting shelf class and not on any selection made elsewhere.
            PlatformChooser platformChooser = new PlatformChooser();
            
            if (context.PropertyDescriptor.Name.Equals("DataONTAPVersion"))
                return new TypeConverter.StandardValuesCollection(platformChooser.ListOfSupportedONTAPVersions());

            // Any other property gets no standard values.
            return null;
        }
    }
}
