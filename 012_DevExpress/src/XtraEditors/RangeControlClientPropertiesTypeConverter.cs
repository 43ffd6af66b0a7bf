/*
 * Makes an object expandable in a property grid. Conversion to string uses Convert.ToString, and
 * all other conversions fall back to the base converter.
 */
using System;
using System.ComponentModel;
using System.Globalization;

namespace DevExpress.XtraEditors {
    public class RangeControlClientPropertiesTypeConverter : TypeConverter {
        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType) {
            if(destinationType == typeof(string))
                return Convert.ToString(value);

            return base.ConvertTo(context, culture, value, destinationType);
        }
        public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
            // Uses the runtime type of value rather than the declared type, so a derived client
            // shows its extra properties.
            return TypeDescriptor.GetProperties(value.GetType(), attributes);
        }
        public override bool GetPropertiesSupported(ITypeDescriptorContext context) {
            return true;
        }
    }
}
