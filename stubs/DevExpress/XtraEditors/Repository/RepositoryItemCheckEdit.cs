// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit.
using System.ComponentModel;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private string _caption = "";
        public bool AutoWidth { get; set; }
        /// <summary>Raised by the in-place check editor of a tree that uses these settings.</summary>
        public event System.EventHandler CheckedChanged;
        internal void RaiseCheckedChanged(object editor) { CheckedChanged?.Invoke(editor, System.EventArgs.Empty); }
        /// <summary>The values that stand for checked and unchecked in the edit value.</summary>
        public object ValueChecked { get; set; } = true;
        public object ValueUnchecked { get; set; } = false;
        /// <summary>The check box's text.</summary>
        public string Caption { get => _caption; set { _caption = value ?? ""; if (OwnerEdit != null) OwnerEdit.Text = _caption; } }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public CheckBoxOptions CheckBoxOptions { get; } = new CheckBoxOptions();
        /// <summary>Check edits of one parent with the same index (0 or more) act as radio buttons.</summary>
        public int RadioGroupIndex { get; set; } = -1;
        public DevExpress.Utils.HorzAlignment ContentAlignment { get; set; }
        public DevExpress.Utils.HorzAlignment GlyphAlignment { get; set; }
        public DevExpress.Utils.VertAlignment GlyphVerticalAlignment { get; set; }
        public bool FullFocusRect { get; set; }
        public DevExpress.XtraEditors.Controls.CheckStyles CheckStyle { get; set; }
        public System.Drawing.Image PictureChecked { get; set; }
        public System.Drawing.Image PictureUnchecked { get; set; }
    }
}
