// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemComboBox.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemComboBox : RepositoryItemPopupBase
    {
        public System.Collections.ArrayList Items { get; } = new ItemList();
        public int DropDownRows { get; set; } = 7;
        public DevExpress.XtraEditors.Controls.TextEditStyles TextEditStyle { get; set; }
        /// <summary>Whether the mouse wheel changes the value only with Ctrl held; kept.</summary>
        public bool UseCtrlScroll { get; set; }
        /// <summary>Item list whose AddRange takes an array, as the designer writes it.</summary>
        public class ItemList : System.Collections.ArrayList
        {
            public void AddRange(object[] items) { base.AddRange(items); }
        }
    }
}
