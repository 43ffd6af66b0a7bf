// Stand-in for the DevExpress library: DevExpress.Utils.Serializing.XtraSerializablePropertyAttribute.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Serializing
{
    [AttributeUsage(AttributeTargets.Property)]
    public class XtraSerializablePropertyAttribute : Attribute
    {
        public XtraSerializablePropertyAttribute() { }
        public XtraSerializablePropertyAttribute(XtraSerializationVisibility visibility) { Visibility = visibility; }
        /// <summary>
        /// This stub keeps only the visibility and drops useCreateItem, useFindItem and
        /// mergeCollection, which the library's attribute keeps.
        /// </summary>
        public XtraSerializablePropertyAttribute(XtraSerializationVisibility visibility, bool useCreateItem) { Visibility = visibility; }
        public XtraSerializablePropertyAttribute(XtraSerializationVisibility visibility, bool useCreateItem, bool useFindItem, bool mergeCollection) { Visibility = visibility; }
        public XtraSerializationVisibility Visibility { get; }
    }
}
