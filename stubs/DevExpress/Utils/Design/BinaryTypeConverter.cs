// Stand-in for the DevExpress library: DevExpress.Utils.Design.BinaryTypeConverter.
using System;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;

namespace DevExpress.Utils.Design
{
    /// <summary>Converts an object to and from its binary-formatter bytes.</summary>
    public class BinaryTypeConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) { return sourceType == typeof(byte[]) || base.CanConvertFrom(context, sourceType); }
        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) { return destinationType == typeof(byte[]) || base.CanConvertTo(context, destinationType); }
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            byte[] bytes = value as byte[];
            if (bytes == null) return base.ConvertFrom(context, culture, value);
            using (MemoryStream ms = new MemoryStream(bytes)) return new BinaryFormatter().Deserialize(ms);
        }
        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
        {
            if (destinationType != typeof(byte[])) return base.ConvertTo(context, culture, value, destinationType);
            using (MemoryStream ms = new MemoryStream()) { new BinaryFormatter().Serialize(ms, value); return ms.ToArray(); }
        }
    }
}
