// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraDialog.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>Shows a control in a dialog with the given buttons (XtraDialogForm) and returns the pressed button's result.</summary>
    public static class XtraDialog
    {
        public static DialogResult Show(Control content, string caption, MessageBoxButtons buttons) => Show(null, content, caption, buttons);
        public static DialogResult Show(Control content, string caption) => Show(null, content, caption, MessageBoxButtons.OKCancel);
        public static DialogResult Show(IWin32Window owner, Control content, string caption, MessageBoxButtons buttons)
        {
            DialogResult[] results;
            switch (buttons)
            {
                case MessageBoxButtons.OK: results = new[] { DialogResult.OK }; break;
                case MessageBoxButtons.YesNo: results = new[] { DialogResult.Yes, DialogResult.No }; break;
                case MessageBoxButtons.YesNoCancel: results = new[] { DialogResult.Yes, DialogResult.No, DialogResult.Cancel }; break;
                case MessageBoxButtons.RetryCancel: results = new[] { DialogResult.Retry, DialogResult.Cancel }; break;
                case MessageBoxButtons.AbortRetryIgnore: results = new[] { DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore }; break;
                default: results = new[] { DialogResult.OK, DialogResult.Cancel }; break;
            }
            using (var form = new DialogForm(new XtraDialogArgs(owner, content, caption, results, 0)))
                return form.ShowMessageBoxDialog();
        }

        private class DialogForm : XtraDialogForm
        {
            public DialogForm(XtraBaseArgs args) { Message = args; }
        }
    }
}
