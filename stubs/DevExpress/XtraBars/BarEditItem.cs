// Stand-in for the DevExpress library: DevExpress.XtraBars.BarEditItem.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars
{
    /// <summary>A bar item holding an editor's value: shown as its caption and, for a text-kind Edit (text, button, date,
    /// combo, spin editors), an editor made from it, whose value becomes the item's EditValue when the editor is left or
    /// Enter is pressed in it.</summary>
    public class BarEditItem : BarItem
    {
        object editValue;
        RepositoryItem edit;
        int editWidth;
        EditBox box;
        public RepositoryItem Edit { get { return edit; } set { edit = value; box?.ShowEditor(this); } }
        public int EditWidth { get { return editWidth; } set { editWidth = value; if (box?.Editor != null) box.Editor.Width = value; } }
        public event EventHandler EditValueChanged;
        /// <summary>Not raised by the stand-in (its editor is always shown); handlers are kept.</summary>
        public event EventHandler<ItemCancelEventArgs> ShowingEditor;
        public object EditValue
        {
            get { return editValue; }
            set { if (Equals(value, editValue)) return; editValue = value; if (box?.Editor != null) box.Editor.EditValue = value; EditValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        /// <summary>Layout settings of the item's caption and editor (kept, not drawn).</summary>
        public DevExpress.Utils.HorzAlignment CaptionAlignment { get; set; }
        public int EditHeight { get; set; }
        public int CaptionToEditorIndent { get; set; }
        internal override ToolStripItem CreateStrip()
        {
            box = new EditBox();
            box.ShowEditor(this);
            return new DevExpress.Utils.ControlHost(box);
        }
        /// <summary>The item's caption (its Text) and its editor side by side.</summary>
        sealed class EditBox : FlowLayoutPanel
        {
            readonly Label caption = new Label { AutoSize = true, Anchor = AnchorStyles.None };
            internal DevExpress.XtraEditors.BaseEdit Editor;
            public EditBox() { AutoSize = true; AutoSizeMode = AutoSizeMode.GrowAndShrink; WrapContents = false; Controls.Add(caption); }
            public override string Text { get { return caption.Text; } set { caption.Text = value; } }
            internal void ShowEditor(BarEditItem item)
            {
                if (Editor != null) { Controls.Remove(Editor); Editor.Dispose(); }
                var editor = Editor = item.Edit is RepositoryItemTextEdit ? item.Edit.CreateEditor() : null;
                if (editor == null) return;
                editor.Width = item.EditWidth > 0 ? item.EditWidth : 100;
                editor.EditValue = item.EditValue;
                item.Edit.Attach(editor);
                editor.Leave += (s, e) => item.EditValue = editor.EditValue;
                editor.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) item.EditValue = editor.EditValue; };
                Controls.Add(editor);
            }
        }
    }
}
