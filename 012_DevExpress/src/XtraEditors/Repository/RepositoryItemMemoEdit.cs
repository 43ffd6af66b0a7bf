#if DX_STANDIN
// DX_STANDIN: the settings of a multi-line text editor, kept; the vendor's painters and printing are not had.
namespace DevExpress.XtraEditors.Repository {
    public class RepositoryItemMemoEdit : RepositoryItemTextEdit {
        public bool WordWrap { get; set; } = true;
        public bool AcceptsTab { get; set; }
        public bool AcceptsReturn { get; set; } = true;
        public override System.Windows.Forms.ScrollBars ScrollBars { get; set; } = System.Windows.Forms.ScrollBars.Vertical;
    }
}
#else
using System;
using System.ComponentModel;
using System.Security.Permissions;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Data;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.Serializing;
using DevExpress.Skins;
using DevExpress.XtraEditors.Popup;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Validating;
using DevExpress.Data.Mask;
using DevExpress.XtraEditors.Mask;
namespace DevExpress.XtraEditors.Repository {
    [
    ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "MemoEdit.bmp")]
    public class RepositoryItemMemoEdit : RepositoryItemTextEdit {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false), Obsolete("Please remove the 'Properties.' string from the call.")]
        public new RepositoryItemMemoEdit Properties {
            get { return this; }
        }
        bool _wordWrap, _acceptsTab, _acceptsReturn;
        int _linesCount;
        ScrollBars _scrollBars;
        /// <summary>
        /// By default the item wraps words, accepts Enter but not Tab, shows a vertical scroll bar
        /// and has a LinesCount of 0.
        /// </summary>
        public RepositoryItemMemoEdit() {
            _linesCount = 0;
            _wordWrap = true;
            _acceptsTab = false;
            _acceptsReturn = true;
            _scrollBars = ScrollBars.Vertical;
        }
        protected override DevExpress.XtraPrinting.BrickStyle CreateBrickStyle(PrintCellHelperInfo info, string type) {
            // The base style is built first and only its padding is replaced afterwards, so every
            // other base setting carries through.
            DevExpress.XtraPrinting.BrickStyle style = base.CreateBrickStyle(info, type);
            style.Padding = new DevExpress.XtraPrinting.PaddingInfo(2, 1, 0, 0);
            return style;
        }
        protected override void SetupTextBrickStyleProperties(PrintCellHelperInfo info, DevExpress.XtraPrinting.BrickStyle style) {
            base.SetupTextBrickStyleProperties(info, style);
            DevExpress.XtraPrinting.BrickStringFormat stringFormat = style.StringFormat;
            // LineLimit and NoClip are always set. The wrap flag below is the only part that
            // varies with the appearance.
            DevExpress.Drawing.DXStringFormatFlags flags = DevExpress.Drawing.DXStringFormatFlags.LineLimit | DevExpress.Drawing.DXStringFormatFlags.NoClip;
            DevExpress.Utils.WordWrap wordWrap = info.Appearance.TextOptions.WordWrap;
            bool noWrap = wordWrap == DevExpress.Utils.WordWrap.NoWrap || wordWrap == DevExpress.Utils.WordWrap.Default;
            if(noWrap) flags |= DevExpress.Drawing.DXStringFormatFlags.NoWrap;
            // A new format is built instead of editing the existing one. Alignment, hotkey prefix,
            // trimming and prototype kind are copied, the vertical alignment comes from the
            // appearance, and the flags are the ones computed above.
            DevExpress.XtraPrinting.BrickStringFormat format = new DevExpress.XtraPrinting.BrickStringFormat(stringFormat.Alignment, DevExpress.Drawing.Internal.EnumConvertHelper.ToStringAlignment(info.Appearance.TextOptions.VAlignment), flags, stringFormat.HotkeyPrefix, stringFormat.Trimming, stringFormat.PrototypeKind);
            style.StringFormat = format;
        }
        public override DevExpress.XtraPrinting.VisualBrick GetBrick(PrintCellHelperInfo info) {
            return CreateTextBrick(info);
        }
        /// <summary>
        /// The item never uses a mask box, so the mask-related properties below stay hidden from
        /// the designer and from serialization.
        /// </summary>
        protected internal override bool UseMaskBox { get { return false; } }
        public override void Assign(RepositoryItem item) {
            // The updates are batched so the base copy and the five field writes raise one change
            // notification instead of one per property.
            BeginUpdate();
            try {
                base.Assign(item);
                RepositoryItemMemoEdit source = item as RepositoryItemMemoEdit;
                // A source that is not a memo item copies only the base settings. The return still
                // passes through finally, so EndUpdate always pairs with BeginUpdate.
                if(source == null) return;
                // The backing fields are written directly, skipping the setters, so no
                // per-property OnPropertiesChanged fires inside the batch.
                _acceptsReturn = source.AcceptsReturn;
                _acceptsTab = source.AcceptsTab;
                _linesCount = source.LinesCount;
                _scrollBars = source.ScrollBars;
                _wordWrap = source.WordWrap;
            }
            finally {
                EndUpdate();
            }
        }
        protected override bool CanShowDXSkinColorTabCore(DevExpress.Utils.Colors.DXSkinColorType colorType, ITypeDescriptorContext context) {
            // When a context is given and the color type is Main, the tab is shown only if the
            // edited instance is this item's Appearance, and the base check is skipped.
            if(context != null && colorType == DevExpress.Utils.Colors.DXSkinColorType.Main) return context.Instance == Appearance;
            return base.CanShowDXSkinColorTabCore(colorType, context);
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        public override MaskProperties Mask { get { return base.Mask; } }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        public override MaskSettings MaskSettings { get { return base.MaskSettings; } }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        public override bool UseMaskAsDisplayFormat { get { return base.UseMaskAsDisplayFormat; } }
        [Browsable(false)]
        public override string EditorTypeName { get { return "MemoEdit"; } }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool AutoHeight { get { return false; } }
        [DXCategory("Behavior"), DefaultValue(true), Description("Gets or sets whether the editor automatically wraps words to the beginning of the next line when necessary."), SmartTagProperty("WordWrap", "", SmartTagActionType.CloseAfterExecute | SmartTagActionType.RefreshAfterExecute)]
        public bool WordWrap {
            get { return _wordWrap; }
            set {
                // Unchanged values return early so listeners are not notified of a change that did
                // not happen. The other setters follow the same rule.
                if(WordWrap == value) return;
                _wordWrap = value;
                OnPropertiesChanged();
            }
        }
        [DXCategory("Behavior"), DefaultValue(0), Description("Gets or sets the number of lines to be displayed in a memo editor when it acts as an in-place control."), SmartTagProperty("Lines Count", "")]
        public int LinesCount {
            get { return _linesCount; }
            set {
                // Any value below 1, including negatives, is stored as 0. For example, -5 and 0
                // both become 0, while 3 stays 3.
                if(value < 1) value = 0;
                // The comparison runs after clamping, so setting -2 when the count is already 0
                // raises no change.
                if(LinesCount == value) return;
                _linesCount = value;
                OnPropertiesChanged();
            }
        }
        [DXCategory("Behavior"), DefaultValue(false), Description("Gets or sets a value specifying whether a user can insert tab characters into text.")]
        public bool AcceptsTab {
            get { return _acceptsTab; }
            set {
                if(AcceptsTab == value) return;
                _acceptsTab = value;
                OnPropertiesChanged();
            }
        }
        [DXCategory("Behavior"), DefaultValue(true), Description("Gets or sets a value specifying whether return characters can be inserted into text.")]
        public bool AcceptsReturn {
            get { return _acceptsReturn; }
            set {
                if(AcceptsReturn == value) return;
                _acceptsReturn = value;
                OnPropertiesChanged();
            }
        }
        [DXCategory("Behavior"), DefaultValue(ScrollBars.Vertical), Description("Gets or sets whether the control displays the horizontal and/or vertical scroll bar."), SmartTagProperty("ScrollBars", "")]
        public virtual ScrollBars ScrollBars {
            get { return _scrollBars; }
            set {
                if(ScrollBars == value) return;
                _scrollBars = value;
                OnPropertiesChanged();
            }
        }
        protected internal override bool NeededKeysContains(System.Windows.Forms.Keys key) {
            // Enter and Tab are claimed only while the matching Accepts flag is set. Otherwise
            // they fall through to the base list.
            if(AcceptsReturn && key == System.Windows.Forms.Keys.Enter) return true;
            if(AcceptsTab && key == System.Windows.Forms.Keys.Tab) return true;
            // Up and Down are always claimed, whatever AcceptsReturn or AcceptsTab say, so arrow
            // keys stay inside the editor instead of reaching the host.
            if(key == System.Windows.Forms.Keys.Up) return true;
            if(key == System.Windows.Forms.Keys.Down) return true;
            return base.NeededKeysContains(key);
        }
        protected override bool IsNeededKeyCore(System.Windows.Forms.Keys keyData) {
            // Ctrl+Enter is rejected before the base check runs, so the editor never claims it
            // here, even when AcceptsReturn is true.
            if(keyData == (System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.Enter)) return false;
            bool needed = base.IsNeededKeyCore(keyData);
            if(needed) return true;
            // PageUp and PageDown are claimed only after the base check has declined them, so the
            // base can still accept them first.
            if(keyData == (System.Windows.Forms.Keys.PageDown) || 
                keyData == (System.Windows.Forms.Keys.PageUp)) return true;
            return false;
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override char PasswordChar {
            get { return base.PasswordChar; }
            set { base.PasswordChar = value; }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override bool UseSystemPasswordChar {
            get { return base.UseSystemPasswordChar; }
            set {
                base.UseSystemPasswordChar = value;
            }
        }
        #region IThreadSafeEditRepositoryItem
        /// <summary>
        /// This is true only for this exact type. Any derived class fails the check, even one that
        /// adds nothing.
        /// </summary>
        protected override bool IsTryGetThreadSafeFuncValid { get { return typeof(RepositoryItemMemoEdit) == this.GetType(); } }
        #endregion
    }
}
#endif
