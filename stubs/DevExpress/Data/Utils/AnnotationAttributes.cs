// Stand-in for the DevExpress library: DevExpress.Data.Utils.AnnotationAttributes.
using System;
using System.ComponentModel;

namespace DevExpress.Data.Utils
{
    /// <summary>The data annotations of a property that a column shows: its display name and enum type.</summary>
    public class AnnotationAttributes
    {
        public AnnotationAttributes(PropertyDescriptor descriptor)
        {
            if (descriptor == null) return;
            Caption = descriptor.DisplayName;
            if (descriptor.PropertyType != null && (Nullable.GetUnderlyingType(descriptor.PropertyType) ?? descriptor.PropertyType).IsEnum)
                EnumType = Nullable.GetUnderlyingType(descriptor.PropertyType) ?? descriptor.PropertyType;
        }
        public string Caption { get; }
        public Type EnumType { get; }
        public static string GetColumnCaption(AnnotationAttributes attributes) { return attributes == null ? null : attributes.Caption; }

        public class ColumnOptions
        {
            public AnnotationAttributes Attributes { get; set; }
        }
    }
}
