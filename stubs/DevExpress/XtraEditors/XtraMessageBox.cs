// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraMessageBox (a plain message box).
using System;
using System.IO;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>A plain message box. For runs without a user (tests, scripted runs): when the environment variable
    /// OBNEZO_MESSAGEBOX_LOG names a file, no box is shown; the caption and text are appended to that file and the
    /// default button is the answer, or the button that OBNEZO_MESSAGEBOX_ANSWER names (Yes, No, Cancel, ...) where the box has it.</summary>
    public static class XtraMessageBox
    {
        public static bool AllowHtmlText { get; set; }
        /// <summary>Raised before a box of the vendor's own form is shown; this plain box (the system's) has no form to hand, so it is not raised.</summary>
        public static event EventHandler<XtraMessageShowingArgs> Showing { add { } remove { } }
        public static DialogResult Show(string text) => Show(text, "");
        public static DialogResult Show(string text, string caption) => Show(text, caption, MessageBoxButtons.OK);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) => Show(text, caption, buttons, MessageBoxIcon.None);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => Show(text, caption, buttons, icon, MessageBoxDefaultButton.Button1);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {
            DialogResult? logged = Logged(text, caption, buttons, defaultButton);
            return logged ?? MessageBox.Show(text, caption, buttons, icon, defaultButton);
        }
        public static DialogResult Show(IWin32Window owner, string text, string caption)
        {
            DialogResult? logged = Logged(text, caption, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1);
            return logged ?? MessageBox.Show(owner, text, caption);
        }

        /// <summary>Shows the box the args describe (text, caption, buttons, default button); the auto-close delay is the vendor's form's.</summary>
        public static DialogResult Show(XtraMessageBoxArgs args)
        {
            MessageBoxButtons buttons = MessageBoxButtons.OK;
            string set = string.Join(",", args.Buttons);
            if (set == "OK,Cancel") buttons = MessageBoxButtons.OKCancel;
            else if (set == "Yes,No") buttons = MessageBoxButtons.YesNo;
            else if (set == "Yes,No,Cancel") buttons = MessageBoxButtons.YesNoCancel;
            else if (set == "Retry,Cancel") buttons = MessageBoxButtons.RetryCancel;
            else if (set == "Abort,Retry,Ignore") buttons = MessageBoxButtons.AbortRetryIgnore;
            MessageBoxDefaultButton def = args.DefaultButtonIndex == 2 ? MessageBoxDefaultButton.Button3 : args.DefaultButtonIndex == 1 ? MessageBoxDefaultButton.Button2 : MessageBoxDefaultButton.Button1;
            MessageBoxIcon icon = args.Icon == null ? MessageBoxIcon.None : MessageBoxIcon.Information;
            DialogResult? logged = Logged(args.Text, args.Caption, buttons, def);
            if (logged != null) return logged.Value;
            return args.Owner != null ? MessageBox.Show(args.Owner, args.Text, args.Caption, buttons, icon, def) : MessageBox.Show(args.Text, args.Caption, buttons, icon, def);
        }

        static DialogResult? Logged(string text, string caption, MessageBoxButtons buttons, MessageBoxDefaultButton defaultButton)
        {
            string log = Environment.GetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG");
            if (string.IsNullOrEmpty(log)) return null;
            File.AppendAllText(log, caption + Environment.NewLine + text + Environment.NewLine);
            DialogResult[] answers;
            switch (buttons)
            {
                case MessageBoxButtons.OKCancel: answers = new[] { DialogResult.OK, DialogResult.Cancel }; break;
                case MessageBoxButtons.YesNo: answers = new[] { DialogResult.Yes, DialogResult.No }; break;
                case MessageBoxButtons.YesNoCancel: answers = new[] { DialogResult.Yes, DialogResult.No, DialogResult.Cancel }; break;
                case MessageBoxButtons.RetryCancel: answers = new[] { DialogResult.Retry, DialogResult.Cancel }; break;
                case MessageBoxButtons.AbortRetryIgnore: answers = new[] { DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore }; break;
                default: answers = new[] { DialogResult.OK }; break;
            }
            foreach (DialogResult a in answers)
                if (a.ToString() == Environment.GetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER")) return a;
            int i = defaultButton == MessageBoxDefaultButton.Button3 ? 2 : defaultButton == MessageBoxDefaultButton.Button2 ? 1 : 0;
            return answers[Math.Min(i, answers.Length - 1)];
        }
    }
}
