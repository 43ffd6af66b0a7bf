// Stand-in for the DevExpress library: DevExpress.XtraBars.BarEditItem.
using System;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars
{
    /// <summary>A bar item holding an editor's value.</summary>
    public class BarEditItem : BarItem
    {
        object editValue;
        public RepositoryItem Edit { get; set; }
        public int EditWidth { get; set; }
        public event EventHandler EditValueChanged;
        /// <summary>The stand-in item opens no editor of its own; handlers are kept.</summary>
        public event EventHandler<ItemCancelEventArgs> ShowingEditor;
        public object EditValue
        {
            get { return editValue; }
            set { if (Equals(value, editValue)) return; editValue = value; EditValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        /// <summary>Layout settings of the item's caption and editor (kept, not drawn).</summary>
        public DevExpress.Utils.HorzAlignment CaptionAlignment { get; set; }
        public int EditHeight { get; set; }
        public int CaptionToEditorIndent { get; set; }
    }
}
