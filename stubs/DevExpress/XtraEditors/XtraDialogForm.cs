// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraDialogForm.
using System.Drawing;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
    /// <summary>A dialog form that shows its message's content control above a row of buttons, one for each of
    /// the message's dialog results; the pressed button's result closes the form.</summary>
    public class XtraDialogForm : XtraForm {
        protected internal virtual XtraBaseArgs CreateMessage() { return new XtraDialogArgs(); }
        protected virtual bool AllowCustomLookAndFeel { get { return false; } }
        protected XtraBaseArgs Message { get; set; }
        /// <summary>
        /// The scale is fixed at 1, so nothing sized through it grows on a high-DPI screen, unlike
        /// DevExpress, where it follows the form's DPI.
        /// </summary>
        protected DevExpress.Utils.DPI.ScaleHelper ScaleDPI { get; } = new DevExpress.Utils.DPI.ScaleHelper(1f);
        public DialogResult ShowMessageBoxDialog() {
            if (Message == null) Message = CreateMessage();
            Text = Message.Caption;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = false;
            CreateContent();
            CreateButtons();
            return Message.Owner != null ? ShowDialog(Message.Owner) : ShowDialog();
        }
        protected virtual void CreateContent() {
            var content = ((XtraDialogArgs)Message).Content;
            if (content == null) return;
            content.Location = Point.Empty;
            Controls.Add(content);
            ClientSize = new Size(content.Width, content.Height + 40);
        }
        protected virtual void CreateButtons() {
            int right = ClientSize.Width - 10, i = 0;
            var results = Message.Buttons;
            for (int n = results.Length - 1; n >= 0; n--) {
                // Each button's caption is its DialogResult's name (OK, Yes, No, Cancel and so
                // on), not the localized caption with an access key that DevExpress gives its
                // dialog buttons.
                var b = new SimpleButton { Text = results[n].ToString(), DialogResult = results[n], Size = new Size(80, 26) };
                b.Location = new Point(right - 80 - (results.Length - 1 - n) * 90, ClientSize.Height - 34);
                Controls.Add(b);
                if (results[n] == DialogResult.Cancel || results[n] == DialogResult.No) CancelButton = b;
                if (n == Message.DefaultButtonIndex) AcceptButton = b;
                i++;
            }
        }
        protected virtual void DrawSeparator(Graphics g) { }
    }
}
