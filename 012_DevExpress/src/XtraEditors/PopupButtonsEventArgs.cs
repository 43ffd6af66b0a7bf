/*
 * Carries two settable values, whether popup buttons are shown and the close button style, which
 * event handlers can read and change.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.XtraEditors.Popup;
    using System;
    public class PopupButtonsEventArgs : EventArgs {
        public PopupButtonsEventArgs(bool showButtons, BlobCloseButtonStyle closeButtonStyle) { 
            this.ShowButtons = showButtons;
            this.CloseButtonStyle = closeButtonStyle;
        }
        public bool ShowButtons { get; set; }
        public BlobCloseButtonStyle CloseButtonStyle { get; set; }
    }
}
