// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXMenuCheckItem.
using System;

namespace DevExpress.Utils.Menu
{
    /// <summary>A menu item with a check mark; a click toggles it before Click is raised.</summary>
    public class DXMenuCheckItem : DXMenuItem
    {
        public DXMenuCheckItem() { }
        public DXMenuCheckItem(string caption, bool check, System.Drawing.Image image, EventHandler checkedChanged) : base(caption)
        {
            Checked = check; Image = image;
            if (checkedChanged != null) CheckedChanged += checkedChanged;
            Click += (s, e) => Checked = !Checked;
        }
        bool isChecked;
        public bool Checked { get { return isChecked; } set { if (isChecked == value) return; isChecked = value; CheckedChanged?.Invoke(this, EventArgs.Empty); } }
        public event EventHandler CheckedChanged;
    }
}
