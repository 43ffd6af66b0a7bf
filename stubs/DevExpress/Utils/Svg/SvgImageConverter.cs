// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgImageConverter.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Svg
{
    public class SvgImageConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
        {
            return sourceType == typeof(string) || sourceType == typeof(byte[]) || base.CanConvertFrom(context, sourceType);
        }
        /// <summary>Makes an SvgImage from the SVG text or its UTF-8 bytes (as a resource file stores it).</summary>
        public override object ConvertFrom(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value)
        {
            if (value is string) return new SvgImage((string)value);
            if (value is byte[]) return new SvgImage(System.Text.Encoding.UTF8.GetString((byte[])value));
            return base.ConvertFrom(context, culture, value);
        }
    }
}
