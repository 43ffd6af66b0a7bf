// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPage.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    /// <summary>A tab page; PageVisible hides it by taking it out of its tab control, and puts it back in its place.</summary>
    public class XtraTabPage : TabPage
    {
        TabControl owner;
        int index;
        bool pageVisible = true;
        public bool PageEnabled { get { return Enabled; } set { Enabled = value; } }
        public bool PageVisible
        {
            get { return pageVisible; }
            set
            {
                if (value == pageVisible) return;
                pageVisible = value;
                if (!value)
                {
                    owner = Parent as TabControl;
                    if (owner != null) { index = owner.TabPages.IndexOf(this); owner.TabPages.Remove(this); }
                }
                else if (owner != null && !owner.TabPages.Contains(this))
                    owner.TabPages.Insert(System.Math.Min(index, owner.TabPages.Count), this);
            }
        }
    }
}
