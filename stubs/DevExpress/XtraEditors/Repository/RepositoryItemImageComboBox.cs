// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox.
using System.Collections.ObjectModel;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>The items and buttons of an image combo box; the items show in its owner's list.</summary>
    public class RepositoryItemImageComboBox : RepositoryItem
    {
        public RepositoryItemImageComboBox() { Items = new ItemCollection(this); }
        public Collection<ImageComboBoxItem> Items { get; private set; }
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();

        class ItemCollection : Collection<ImageComboBoxItem>
        {
            readonly RepositoryItemImageComboBox owner;
            public ItemCollection(RepositoryItemImageComboBox owner) { this.owner = owner; }
            void Sync() { var box = owner.OwnerEdit as System.Windows.Forms.ComboBox; if (box == null) return; box.Items.Clear(); foreach (var i in this) box.Items.Add(i); }
            protected override void InsertItem(int index, ImageComboBoxItem item) { base.InsertItem(index, item); Sync(); }
            protected override void RemoveItem(int index) { base.RemoveItem(index); Sync(); }
            protected override void SetItem(int index, ImageComboBoxItem item) { base.SetItem(index, item); Sync(); }
            protected override void ClearItems() { base.ClearItems(); Sync(); }
        }
    }
}
