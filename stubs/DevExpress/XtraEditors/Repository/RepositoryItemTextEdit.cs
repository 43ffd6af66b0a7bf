// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTextEdit.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTextEdit : RepositoryItem
    {
        private int _maxLength;
        /// <summary>Lines a memo editor shows (MemoEdit's properties; 0: as many as fit).</summary>
        public int LinesCount { get; set; }
        public RepositoryItemTextEdit() { AdvancedModeOptions = new DevExpress.XtraEditors.TextEditAdvancedModeOptions(this); }
        public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
        /// <summary>Passed on to the owning text box; 0 is no limit.</summary>
        public int MaxLength
        {
            get => _maxLength;
            set { _maxLength = value; if (base.OwnerEdit is TextBox t) t.MaxLength = value > 0 ? value : 32767; }
        }
        private char _passwordChar;
        /// <summary>Passed on to the owning text box; '\0' shows the text.</summary>
        public char PasswordChar
        {
            get => _passwordChar;
            set { _passwordChar = value; if (OwnerEdit is TextBox t) t.PasswordChar = value; }
        }
        public DevExpress.Utils.DefaultBoolean AllowNullInput { get; set; } = DevExpress.Utils.DefaultBoolean.Default;
        public bool ValidateOnEnterKey { get; set; }
        private ScrollBars _scrollBars;
        /// <summary>Passed on to the owning text box.</summary>
        public virtual ScrollBars ScrollBars
        {
            get => _scrollBars;
            set { _scrollBars = value; if (base.OwnerEdit is TextBox t) t.ScrollBars = value; }
        }
        public virtual bool UseSystemPasswordChar { get; set; }
        public string NullText { get; set; } = "";
        public string NullValuePrompt { get; set; } = "";
        public DefaultBoolean UseAdvancedMode { get; set; } = DefaultBoolean.Default;
        public DevExpress.XtraEditors.TextEditAdvancedModeOptions AdvancedModeOptions { get; }
        /// <summary>The mask settings the designer stores (Set/Get by name); 012's MaskSettings type needs the vendor's mask framework.</summary>
        public DevExpress.XtraEditors.Mask.MaskSettingsValues MaskSettings { get; } = new DevExpress.XtraEditors.Mask.MaskSettingsValues();
        /// <summary>The editor this item belongs to (null for a standalone item).</summary>
        public new DevExpress.XtraEditors.TextEdit OwnerEdit { get => base.OwnerEdit as DevExpress.XtraEditors.TextEdit; internal set => base.OwnerEdit = value; }
        /// <summary>A text editor that takes as many characters as these settings allow.</summary>
        public override BaseEdit CreateEditor() { var e = new TextEdit(); e.Properties.MaxLength = MaxLength; return e; }
        public event EventHandler PropertiesChanged;
        protected internal void OnPropertiesChangedInternal() { PropertiesChanged?.Invoke(this, EventArgs.Empty); }
    }
}
