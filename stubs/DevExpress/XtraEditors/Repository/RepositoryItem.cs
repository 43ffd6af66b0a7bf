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
        /// <summary>Raised by the in-place editors of a grid or tree that use these settings.</summary>
        public event DevExpress.XtraEditors.Controls.ChangingEventHandler EditValueChanging;
        public event EventHandler EditValueChanged;
        /// <summary>Declared for handlers of in-place editors; the stand-in grid edits no cells in place and raises none of these.</summary>
        public event EventHandler DoubleClick;
        public event KeyEventHandler KeyUp;
        public event CancelEventHandler Validating;
        internal void RaiseEditValueChanging(object editor, DevExpress.XtraEditors.Controls.ChangingEventArgs e) { EditValueChanging?.Invoke(editor, e); }
        internal void RaiseEditValueChanged(object editor) { EditValueChanged?.Invoke(editor, EventArgs.Empty); }
        public virtual string GetDisplayText(object editValue) { return DisplayFormat.GetDisplayText(editValue); }
        /// <summary>An editor for these settings' kind of value (a text editor here).</summary>
        public virtual BaseEdit CreateEditor() { return new TextEdit(); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
