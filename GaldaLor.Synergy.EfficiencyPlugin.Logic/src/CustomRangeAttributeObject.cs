/*
 * Lets a type-descriptor client such as a property grid see the object's properties wrapped in
 * CustomRangeAttributePropertyDescriptor, while every other descriptor query passes straight to
 * TypeDescriptor. The true argument in each call tells TypeDescriptor to ignore this object's own
 * custom descriptor, which keeps those calls from coming back into these methods.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    using System;
    using System.ComponentModel;

    [Serializable]
    public class CustomRangeAttributeObject : ICustomTypeDescriptor {
        [NonSerialized]
        private PropertyDescriptorCollection props;
        public String GetClassName() {
            return TypeDescriptor.GetClassName(this, true);
        }

        public AttributeCollection GetAttributes() {
            return TypeDescriptor.GetAttributes(this, true);
        }

        public String GetComponentName() {
            return TypeDescriptor.GetComponentName(this, true);
        }

        public TypeConverter GetConverter() {
            return TypeDescriptor.GetConverter(this, true);
        }

        public EventDescriptor GetDefaultEvent() {
            return TypeDescriptor.GetDefaultEvent(this, true);
        }

        public PropertyDescriptor GetDefaultProperty() {
            return TypeDescriptor.GetDefaultProperty(this, true);
        }

        public object GetEditor(Type editorBaseType) {
            return TypeDescriptor.GetEditor(this, editorBaseType, true);
        }

        public EventDescriptorCollection GetEvents(Attribute[] attributes) {
            return TypeDescriptor.GetEvents(this, attributes, true);
        }

        public EventDescriptorCollection GetEvents() {
            return TypeDescriptor.GetEvents(this, true);
        }

        /// <summary>
        /// Both overloads fill the same props, so whichever runs first fixes the set; a later call
        /// with another attribute filter still gets that first collection.
        /// </summary>
        public PropertyDescriptorCollection GetProperties(Attribute[] attributes) {
            if (props == null) {
                PropertyDescriptorCollection originalProperties =
                  TypeDescriptor.GetProperties(this, attributes, true);
                props = new PropertyDescriptorCollection(null);
                foreach (PropertyDescriptor oldProp in originalProperties) {
                    props.Add(new CustomRangeAttributePropertyDescriptor(oldProp));
                }
            }
            return props;
        }

        public PropertyDescriptorCollection GetProperties() {
            if (props == null) {
                PropertyDescriptorCollection originalProperties =
                  TypeDescriptor.GetProperties(this, true);
                props = new PropertyDescriptorCollection(null);
                foreach (PropertyDescriptor oldProp in originalProperties) {
                    props.Add(new CustomRangeAttributePropertyDescriptor(oldProp));
                }
            }
            return props;
        }

        /// <summary>
        /// Property reads and writes through the wrapped descriptors target this object itself.
        /// </summary>
        public object GetPropertyOwner(PropertyDescriptor pd) {
            return this;
        }
    }
}
