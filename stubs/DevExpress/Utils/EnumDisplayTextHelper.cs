// Stand-in for the DevExpress library: DevExpress.Utils.EnumDisplayTextHelper.
using System;
using System.ComponentModel;
using System.Reflection;

namespace DevExpress.Utils
{
    public static class EnumDisplayTextHelper
    {
        public static bool IsEnum(Type type) { return type != null && (Nullable.GetUnderlyingType(type) ?? type).IsEnum; }
        /// <summary>The member's [Description] text, else its name.</summary>
        public static string GetCachedDisplayText(object value)
        {
            if (value == null) return null;
            var field = value.GetType().GetField(value.ToString());
            var d = field == null ? null : field.GetCustomAttribute<DescriptionAttribute>();
            return d != null ? d.Description : value.ToString();
        }
    }
}
