// Stand-in for the DevExpress library: DevExpress.XtraEditors.TextEdit (a text box).
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class TextEdit : BaseEdit
    {
        private readonly RepositoryItemTextEdit _properties = new RepositoryItemTextEdit();
        public TextEdit() { _properties.OwnerEdit = this; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemTextEdit Properties => _properties;
        public IDXMenuManager MenuManager { get; set; }
        /// <summary>The text; Nothing or DBNull clears it.</summary>
        [Bindable(true)]
        public object EditValue { get => Text; set => Text = value == null || value is DBNull ? "" : value.ToString(); }
        public event EventHandler EditValueChanged;
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }
}
