/*
 * Wraps one node of an ITreeSelectableItem tree as an image combo box item. Static helpers find
 * the node's depth by walking Parent links and build dotted path text. At construction the
 * Description is set to the node's path, counted from the given root level.
 */
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Popup;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    public class TreeComboBoxItem : DevExpress.XtraEditors.Controls.ImageComboBoxItem {
        internal static bool HasItemChildren(DevExpress.Data.ITreeSelectableItem item) {
            return item.Children != null && item.Children.Count > 0;
        }
        internal static int GetLevel(DevExpress.Data.ITreeSelectableItem item) {
            int result = 0;
            for(var child = item.Parent; child != null; child = child.Parent) {
                result++;
            }
            return result;
        }
        internal static string GetItemFullText(DevExpress.Data.ITreeSelectableItem item, int rootLevel, int level) {
            string result = item.Text;
            // Example: node C under B under A has level 2; with rootLevel 0 the loop runs twice
            // giving "A.B.C", and with rootLevel 1 it runs once giving "B.C".
            for(var child = item.Parent; child != null && level > rootLevel; child = child.Parent, level--) {
                result = child.Text + "." + result;
            }
            return result;
        }
        private string drawText;
        int rootLevel;
        internal bool IsExpanded { get; set; }
        public TreeComboBoxItem(DevExpress.Data.ITreeSelectableItem value, int rootLevel) : base(value) {
            this.rootLevel = rootLevel;
            // Reading Level here triggers GetLevel, because the cached field starts at -1.
            this.Description = GetItemFullText(Item, RootLevel, Level);
        }
        public bool HasChildren { get { return HasItemChildren(Item); } }
        public DevExpress.Data.ITreeSelectableItem Item { get { return (DevExpress.Data.ITreeSelectableItem)Value; } }
        int level = -1;
        public int Level { get { if(level < 0) level = GetLevel(Item); return level; } }
        public string DrawText {
            get {
                // Only a non-empty text stays cached; an empty or null Item.Text is read again on
                // every call.
                if(string.IsNullOrEmpty(drawText)) { drawText = Item.Text; }
                return drawText;
            }
        }
        protected int RootLevel { get { return rootLevel; } }
        internal int AdditionalWidth { get; set; }
        public int ExpanderButtonWidth { get; set; }
    }
}
