// Stand-in for the DevExpress library: DevExpress.XtraEditors.CheckButton.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>A button that stays pressed (Checked); with a GroupIndex other than -1 it checks like a radio button among its siblings of that group.</summary>
    public class CheckButton : SimpleButton
    {
        bool isChecked;
        public int GroupIndex { get; set; } = -1;
        public bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                FlatStyle = value ? FlatStyle.Flat : FlatStyle.Standard;
                if (value && GroupIndex != -1 && Parent != null)
                    foreach (Control c in Parent.Controls) if (c != this && c is CheckButton b && b.GroupIndex == GroupIndex) b.Checked = false;
                CheckedChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public event EventHandler CheckedChanged;
        protected override void OnClick(EventArgs e) { Checked = GroupIndex == -1 ? !Checked : true; base.OnClick(e); }
    }
}
