// Stand-in for the DevExpress library: DevExpress.Utils.FormatInfo.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";
        /// <summary>A provider whose ICustomFormatter (if any) formats the value with FormatString.</summary>
        public IFormatProvider Format { get; set; }
        public void Assign(FormatInfo info) { if (info == null) return; FormatType = info.FormatType; FormatString = info.FormatString; Format = info.Format; }
        /// <summary>Formats a value with FormatString.</summary>
        public string GetDisplayText(object val)
        {
            if (val == null || val is DBNull) return "";
            if (Format?.GetFormat(typeof(ICustomFormatter)) is ICustomFormatter cf) return cf.Format(FormatString, val, Format);
            if (FormatType != FormatType.None && !string.IsNullOrEmpty(FormatString) && val is IFormattable)
                return ((IFormattable)val).ToString(FormatString, null);
            return val.ToString();
        }
        /// <summary>A custom formatter (kept; used for FormatType.Custom).</summary>
    }
}
