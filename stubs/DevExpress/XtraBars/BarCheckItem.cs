// Stand-in for the DevExpress library: DevExpress.XtraBars.BarCheckItem.
namespace DevExpress.XtraBars
{
    public class BarCheckItem : BarItem
    {
        bool isChecked;
        public BarCheckItem() { ItemClick += (s, e) => Checked = !Checked; }
        public BarCheckItem(DevExpress.XtraBars.Ribbon.RibbonBarManager manager) : this() { if (manager != null && manager.Ribbon != null) manager.Ribbon.Items.Add(this); }
        public BarCheckItem(BarManager manager, bool check) : this() { isChecked = check; if (manager != null) manager.Items.Add(this); }
        /// <summary>An item made in code for a ribbon: it joins the ribbon's items.</summary>
        public bool BindableChecked { get { return Checked; } set { Checked = value; } }
        public CheckBoxVisibility CheckBoxVisibility { get; set; }
        public BarCheckStyles CheckStyle { get; set; }
        /// <summary>The radio group of the item; kept.</summary>
        public int GroupIndex { get; set; }
        public bool Checked
        {
            get { return isChecked; }
            set { if (value == isChecked) return; isChecked = value; CheckedChanged?.Invoke(this, new ItemClickEventArgs(this, null)); }
        }
        /// <summary>Raised when Checked changes, by a click or in code.</summary>
        public event ItemClickEventHandler CheckedChanged;
    }
}
