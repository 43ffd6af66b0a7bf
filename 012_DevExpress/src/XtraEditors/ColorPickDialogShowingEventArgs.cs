/*
 * Event data for a dialog that is about to be shown, exposing the dialog form so handlers can
 * inspect or change it.
 */
using System;
using System.Security.Permissions;

namespace DevExpress.XtraEditors {
    public class ColorPickDialogShowingEventArgs : EventArgs {
        XtraForm form;

        public ColorPickDialogShowingEventArgs(XtraForm form) {
            this.form = form;
        }
        public XtraForm Form {
            get { return form; }
        }
    }
}
