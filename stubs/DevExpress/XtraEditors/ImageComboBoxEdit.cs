// Stand-in for the DevExpress library: DevExpress.XtraEditors.ImageComboBoxEdit.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A drop-down list of ImageComboBoxItems; EditValue is the Value of the selected item.</summary>
    public class ImageComboBoxEdit : ComboBox
    {
        readonly RepositoryItemImageComboBox properties = new RepositoryItemImageComboBox();
        public ImageComboBoxEdit() { DropDownStyle = ComboBoxStyle.DropDownList; properties.OwnerEdit = this; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemImageComboBox Properties { get { return properties; } }
        public object EditValue
        {
            get { var i = SelectedItem as ImageComboBoxItem; return i == null ? null : i.Value; }
            set
            {
                for (int k = 0; k < Items.Count; k++)
                    if (Equals(((ImageComboBoxItem)Items[k]).Value, value)) { SelectedIndex = k; return; }
                SelectedIndex = -1;
            }
        }
        public event EventHandler EditValueChanged;
        protected override void OnSelectedIndexChanged(EventArgs e) { base.OnSelectedIndexChanged(e); if (EditValueChanged != null) EditValueChanged(this, e); }
    }
}
