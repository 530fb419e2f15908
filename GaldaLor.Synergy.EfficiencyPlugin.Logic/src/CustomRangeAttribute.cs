/*
 * Keeps edited property values within an inclusive decimal range. CustomRangeAttribute holds the
 * bounds. CustomRangeAttributePropertyDescriptor wraps an existing descriptor and passes every
 * member to it unchanged, except SetValue. SetValue first looks for the attribute on the wrapped
 * descriptor, matching its exact type, so a subclass of the attribute is not found and no check
 * runs. If the value is out of range, it shows an error dialog built from the localized
 * Validate_PropertyValue_InRange format. The value is then dropped. Properties without the
 * attribute, and values in range, are stored through the wrapped descriptor.
 */
using System;
using System.Linq;
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// An attribute to restrict the range of allowable values for a property
    /// </summary>
    [Serializable]
    public class CustomRangeAttribute : System.Attribute
    {
        /// <summary>
        /// minimum allowable value
        /// </summary>
        public decimal MinValue { get; set; }

        /// <summary>
        /// maximum allowable value
        /// </summary>
        public decimal MaxValue { get; set; }

        /// <summary>
        /// Constructor for our restriction attribute accepts two values as strings
        /// </summary>
        /// <param name="min">Minimum value</param>
        /// <param name="max">Maximum value</param>
        public CustomRangeAttribute(string min, string max)
        {
            // C# attribute arguments cannot be decimal, so the bounds come in as strings and are
            // parsed here with the current culture. A string that does not parse throws
            // FormatException when the attribute is created.
            this.MinValue = Convert.ToDecimal(min);
            this.MaxValue = Convert.ToDecimal(max);
        }

        /// <summary>
        /// Method to determine if the given value is in the restricted range
        /// </summary>
        /// <param name="value">The value to check</param>
        /// <returns>True, if value is within range</returns>
        public bool IsValid(decimal value)
        {
            // Both bounds are inclusive. With min "0" and max "100", 100 passes and 100.5 fails.
            // If MinValue is greater than MaxValue, no value passes.
            return (value >= this.MinValue && value <= this.MaxValue);
        }
    }

    /// <summary>
    /// Custom PropertyDescriptor for our Restricted Values to show out message if the value is not acceptable
    /// </summary>
    [Serializable]
    public class CustomRangeAttributePropertyDescriptor : PropertyDescriptor
    {
        /// <summary>
        /// The descriptor being wrapped. Reads, resets, serialization checks and type information
        /// all come straight from it; only assignment goes through the range check.
        /// </summary>
        PropertyDescriptor basePropertyDescriptor;

        /// <summary>
        /// The public constructor requires a property descriptor as a parameter;
        /// </summary>
        /// <param name="basePropertyDescriptor">The base Property Descriptor</param>
        public CustomRangeAttributePropertyDescriptor(PropertyDescriptor basePropertyDescriptor)
            : base(basePropertyDescriptor)
        {
            this.basePropertyDescriptor = basePropertyDescriptor;
        }

        /// <summary>
        /// Can deduce own type as well.
        /// </summary>
        public override Type ComponentType
        {
            get { return basePropertyDescriptor.ComponentType; }
        }

        /// <summary>
        /// Can Reset its own value  as well.
        /// </summary>
        /// <param name="component"></param>
        public override void ResetValue(object component)
        {
            basePropertyDescriptor.ResetValue(component);
        }

        /// <summary>
        /// Raeturn True if serialized
        /// </summary>
        /// <param name="component"></param>
        /// <returns></returns>
        public override bool ShouldSerializeValue(object component)
        {
            return basePropertyDescriptor.ShouldSerializeValue(component);
        }

        /// <summary>
        /// Return own property value
        /// </summary>
        /// <param name="component"></param>
        /// <returns></returns>
        public override object GetValue(object component)
        {
            return basePropertyDescriptor.GetValue(component);
        }

        /// <summary>
        /// Return True if ReadOnly
        /// </summary>
        public override bool IsReadOnly
        {
            get { return basePropertyDescriptor.IsReadOnly; }
        }

        /// <summary>
        /// Return True if value can be Reset
        /// </summary>
        /// <param name="component"></param>
        /// <returns></returns>
        public override bool CanResetValue(object component)
        {
            return basePropertyDescriptor.CanResetValue(component);
        }

        /// <summary>
        /// Get PropertyType of the property
        /// </summary>
        public override Type PropertyType
        {
            get { return basePropertyDescriptor.PropertyType; }
        }

        /// <summary>
        /// USes the attribute validation to assign valid values only.
        /// </summary>
        /// <param name="component"></param>
        /// <param name="value"></param>
        public override void SetValue(object component, object value)
        {
            //See if the CUstomRangeAttribute Exists
            CustomRangeAttribute attrib = basePropertyDescriptor.Attributes
                                    .Cast<System.Attribute>()
                                    .Where(oAttrib => oAttrib.GetType().Equals(typeof(CustomRangeAttribute)))
                                    .Cast<CustomRangeAttribute>()
                                    .FirstOrDefault();

            //If it exists
            if (attrib != null)
            {
                //see if the passed value is valid vis-a-vis the attribute
                if (!attrib.IsValid(Convert.ToDecimal(value)))
                {
                    //display an error message and return without setting the value
                    MessageBox.Show(
                        string.Format(GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties.Resources.Validate_PropertyValue_InRange, 
                        this.basePropertyDescriptor.DisplayName, 
                        attrib.MinValue, 
                        attrib.MaxValue), 
                        "Value is out of Range", 
                        MessageBoxButtons.OK, 
                        MessageBoxIcon.Error);
                    // Returning here skips the wrapped SetValue, so the property keeps its old
                    // value. The caller gets no exception, only the dialog. When the attribute is
                    // present, the value is passed through Convert.ToDecimal before it is checked,
                    // so it must convert to decimal.
                    return;
                }
            }
            //Else call the SetValue of the base Descriptor
            basePropertyDescriptor.SetValue(component, value);

        }
    }
}
