// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPopupBase.
using System;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of an editor with a drop-down; a new item has one drop-down button.</summary>
    public class RepositoryItemPopupBase : RepositoryItemButtonEdit
    {
        public RepositoryItemPopupBase() { Buttons.Add(new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)); }
        public DevExpress.Utils.KeyShortcut CloseUpKey { get; set; }
        public DevExpress.XtraEditors.Controls.ResizeMode PopupResizeMode { get; set; }
        public DevExpress.XtraEditors.Controls.PopupBorderStyles PopupBorderStyle { get; set; }
        public DevExpress.Utils.AppearanceObject AppearanceDropDown { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>Raised before the drop-down opens and when it closes (by the editor that shows it).</summary>
        public event System.ComponentModel.CancelEventHandler BeforePopup;
        /// <summary>Raised when the drop-down has opened.</summary>
        public event EventHandler Popup;
        internal void RaisePopup(object sender) { Popup?.Invoke(sender, EventArgs.Empty); }
        public event DevExpress.XtraEditors.Controls.ClosedEventHandler Closed;
        internal void RaiseBeforePopup(object sender, System.ComponentModel.CancelEventArgs e) { BeforePopup?.Invoke(sender, e); }
        internal void RaiseClosed(object sender, DevExpress.XtraEditors.Controls.ClosedEventArgs e) { Closed?.Invoke(sender, e); }
        internal void RaiseBeforePopup(object editor) { BeforePopup?.Invoke(editor, new System.ComponentModel.CancelEventArgs()); }
    }
}
