// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItem.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : Component, ISupportInitialize
    {
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceReadOnly { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceFocused { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceDisabled { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.FormatInfo DisplayFormat { get; } = new DevExpress.Utils.FormatInfo();
        public DevExpress.Utils.FormatInfo EditFormat { get; } = new DevExpress.Utils.FormatInfo();
        public bool AutoHeight { get; set; } = true;
        public string Name { get; set; } = "";
        public bool AllowFocused { get; set; } = true;
        public bool AllowMouseWheel { get; set; } = true;
        /// <summary>The editor these settings belong to, or Nothing for a stand-alone item.</summary>
        protected internal System.Windows.Forms.Control OwnerEdit { get; internal set; }
        public virtual bool ReadOnly { get; set; }
        public ExportMode ExportMode { get; set; }
        public bool AllowHtmlDraw { get; set; }
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        /// <summary>Raised by the in-place editors of a grid or tree that use these settings.</summary>
        public event DevExpress.XtraEditors.Controls.ChangingEventHandler EditValueChanging;
        public event EventHandler EditValueChanged;
        internal void RaiseEditValueChanging(object editor, DevExpress.XtraEditors.Controls.ChangingEventArgs e) { EditValueChanging?.Invoke(editor, e); }
        internal void RaiseEditValueChanged(object editor) { EditValueChanged?.Invoke(editor, EventArgs.Empty); }
        public event System.Windows.Forms.KeyEventHandler KeyDown;
        public event System.Windows.Forms.KeyPressEventHandler KeyPress;
        public event System.Windows.Forms.KeyEventHandler KeyUp;
        public event EventHandler DoubleClick;
        public event System.ComponentModel.CancelEventHandler Validating;
        public event EventHandler<DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs> QueryProcessKey;
        /// <summary>Hands an in-place editor's key, double-click and validating events on to these settings' events.</summary>
        internal void Attach(System.Windows.Forms.Control editor)
        {
            editor.KeyDown += (s, e) => { QueryProcessKey?.Invoke(s, new DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs(e.KeyData)); KeyDown?.Invoke(s, e); };
            editor.KeyUp += (s, e) => KeyUp?.Invoke(s, e);
            editor.KeyPress += (s, e) => KeyPress?.Invoke(s, e);
            editor.DoubleClick += (s, e) => DoubleClick?.Invoke(s, e);
            editor.Validating += (s, e) => Validating?.Invoke(s, e);
        }
        public virtual string GetDisplayText(object editValue) { return DisplayFormat.GetDisplayText(editValue); }
        /// <summary>An editor for these settings' kind of value (a text editor here).</summary>
        public virtual BaseEdit CreateEditor() { return new TextEdit(); }
        /// <summary>A copy of these settings; its own properties can then be changed alone.</summary>
        public virtual object Clone() { return MemberwiseClone(); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
