// Stand-in for the DevExpress library: DevExpress.XtraEditors.ListBoxControl.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class ListBoxControl : ListBox
    {
        public bool IncrementalSearch { get; set; }
        public SortOrder SortOrder { get; set; }
        public bool ItemAutoHeight { get; set; }
        public void UnSelectAll() { ClearSelected(); }
        public void MakeItemVisible(int index) { if (index >= 0 && index < Items.Count) TopIndex = index; }
        public int FindItem(int startIndex, bool upDown, System.Predicate<object> match) { for (int i = System.Math.Max(0, startIndex); i < Items.Count; i++) if (match(Items[i])) return i; return -1; }
    }
}
