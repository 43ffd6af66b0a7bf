// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System;
using System.ComponentModel;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem
    {
        public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
        public int MaxLength { get; set; }
        public char PasswordChar { get; set; }
        public bool AllowNullInput { get; set; } = true;
        public virtual bool UseSystemPasswordChar { get; set; }
        public string NullText { get; set; } = "";
        public string NullValuePrompt { get; set; } = "";
        public DefaultBoolean UseAdvancedMode { get; set; } = DefaultBoolean.Default;
        public DevExpress.XtraEditors.TextEditAdvancedModeOptions AdvancedModeOptions { get; }
        /// <summary>The mask settings the designer stores (Set/Get by name); 012's MaskSettings type needs the vendor's mask framework.</summary>
        public DevExpress.XtraEditors.Mask.MaskSettingsValues MaskSettings { get; } = new DevExpress.XtraEditors.Mask.MaskSettingsValues();
        /// <summary>The editor this item belongs to (null for a standalone item).</summary>
        public DevExpress.XtraEditors.TextEdit OwnerEdit { get; internal set; }
        public event EventHandler PropertiesChanged;
        protected internal void OnPropertiesChangedInternal() { PropertiesChanged?.Invoke(this, EventArgs.Empty); }
        public RepositoryItemTextEdit() { AdvancedModeOptions = new DevExpress.XtraEditors.TextEditAdvancedModeOptions(this); }
    }
}
