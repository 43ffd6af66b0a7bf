// Stand-in for the DevExpress library: DevExpress.Utils.WaitDialogForm.
namespace DevExpress.Utils
{
    /// <summary>A small borderless window that shows a wait caption while the caller works.</summary>
    public class WaitDialogForm : System.Windows.Forms.Form
    {
        public WaitDialogForm(string caption)
        {
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            ControlBox = false; ShowInTaskbar = false; Size = new System.Drawing.Size(260, 80);
            Controls.Add(new System.Windows.Forms.Label { Text = caption, Dock = System.Windows.Forms.DockStyle.Fill, TextAlign = System.Drawing.ContentAlignment.MiddleCenter });
        }
        public string Caption { get { return Controls[0].Text; } set { Controls[0].Text = value; } }
        /// <summary>A wait window with a caption and a title (the window text).</summary>
        public WaitDialogForm(string caption, string title) : this(caption) { Text = title; FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow; }
    }
}
