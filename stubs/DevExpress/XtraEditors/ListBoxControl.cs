// Stand-in for the DevExpress library: DevExpress.XtraEditors.ListBoxControl.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>A list box; items, DataSource, DisplayMember and the selection are those of ListBox.</summary>
    public class ListBoxControl : ListBox, System.ComponentModel.ISupportInitialize
    {
        /// <summary>Owner drawing (DrawMode other than Normal) raises this in place of the list box's own DrawItem.</summary>
        public new event System.EventHandler<ListBoxDrawItemEventArgs> DrawItem;
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            base.OnDrawItem(e);
            if (e.Index < 0 || e.Index >= Items.Count) return;
            e.DrawBackground();
            var a = new ListBoxDrawItemEventArgs(e.Graphics, Items[e.Index], e.Bounds, e.Index);
            DrawItem?.Invoke(this, a);
            if (!a.Handled) TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter);
        }
        public bool IncrementalSearch { get; set; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public bool ShowFocusRect { get; set; }
        public bool ItemAutoHeight { get; set; }
        public SortOrder SortOrder { get; set; }
        public void UnSelectAll() { ClearSelected(); }
        public void MakeItemVisible(int index) { if (index >= 0 && index < Items.Count) TopIndex = index; }
        public int ItemCount => Items.Count;
        public int FindItem(int startIndex, bool upDown, System.Predicate<object> match) { for (int i = System.Math.Max(0, startIndex); i < Items.Count; i++) if (match(Items[i])) return i; return -1; }
        /// <summary>The index of the item at a client point, or -1.</summary>
        public int FindItem(System.Drawing.Point point) { int i = IndexFromPoint(point); return i == ListBox.NoMatches ? -1 : i; }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>The value (ValueMember) of the item at the index.</summary>
        public object GetItemValue(int index) { return index < 0 || index >= Items.Count ? null : FilterItemOnProperty(Items[index], ValueMember); }
    }
}
