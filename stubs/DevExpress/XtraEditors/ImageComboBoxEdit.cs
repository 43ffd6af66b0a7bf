// Stand-in for the DevExpress library: DevExpress.XtraEditors.ImageComboBoxEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class ImageComboBoxEdit : ComboBoxEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemImageComboBox(); }
        public new RepositoryItemImageComboBox Properties { get { return (RepositoryItemImageComboBox)base.Properties; } }
        protected override object ItemValue(object item) { ImageComboBoxItem i = item as ImageComboBoxItem; return i != null ? i.Value : item; }
        /// <summary>
        /// Shows only the matching item's Description; the library also draws the item's image
        /// beside it.
        /// </summary>
        protected override string FormatEditValue(object value)
        {
            foreach (object o in Properties.Items) { ImageComboBoxItem i = o as ImageComboBoxItem; if (i != null && Equals(i.Value, value)) return i.Description; }
            return base.FormatEditValue(value);
        }
    }
}
