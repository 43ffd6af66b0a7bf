// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemComboBox.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemComboBox : RepositoryItemPopupBase
    {
        public ItemList Items { get; } = new ItemList();
        public int DropDownRows { get; set; } = 7;
        /// <summary>Whether the mouse wheel changes the value only with Ctrl held; kept.</summary>
        public bool UseCtrlScroll { get; set; }
        /// <summary>Item list whose AddRange takes an array, as the designer writes it.</summary>
        public class ItemList : System.Collections.ArrayList
        {
            public void AddRange(object[] items) { base.AddRange(items); }
            /// <summary>Adds an item with a description, a value and an image index.</summary>
            public DevExpress.XtraEditors.Controls.ImageComboBoxItem Add(string description, object value, int imageIndex)
            {
                var item = new DevExpress.XtraEditors.Controls.ImageComboBoxItem(description, value, imageIndex);
                base.Add(item);
                return item;
            }
        }
        /// <summary>A combo box editor with these items.</summary>
        public override BaseEdit CreateEditor() { var e = new ComboBoxEdit(); e.Properties.Items.AddRange((System.Collections.ICollection)Items); e.Properties.TextEditStyle = TextEditStyle; return e; }
    }
}
