// Stand-in for the DevExpress library: DevExpress.XtraEditors.ListBoxControl.
namespace DevExpress.XtraEditors
{
    /// <summary>A list box; items, DataSource, DisplayMember and the selection are those of ListBox.</summary>
    public class ListBoxControl : System.Windows.Forms.ListBox, System.ComponentModel.ISupportInitialize
    {
        public bool ItemAutoHeight { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>The value (ValueMember) of the item at the index.</summary>
        public object GetItemValue(int index) { return index < 0 || index >= Items.Count ? null : FilterItemOnProperty(Items[index], ValueMember); }
    }
}
