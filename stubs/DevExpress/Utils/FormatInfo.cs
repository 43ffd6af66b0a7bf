// Stand-in for the DevExpress library: DevExpress.Utils.FormatInfo.
using System;

namespace DevExpress.Utils
{
    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";

        public void Assign(FormatInfo source)
        {
            if (source == null) return;
            FormatType = source.FormatType;
            FormatString = source.FormatString;
        }

        /// <summary>Formats a value with FormatString, as the cell text shows it.</summary>
        public string GetDisplayText(object value)
        {
            if (value == null || value is DBNull) return "";
            if (FormatType == FormatType.None || string.IsNullOrEmpty(FormatString) || !(value is IFormattable)) return Convert.ToString(value);
            string f = FormatString.Contains("{") ? FormatString : "{0:" + FormatString + "}";
            return string.Format(f, value);
        }
    }
}
