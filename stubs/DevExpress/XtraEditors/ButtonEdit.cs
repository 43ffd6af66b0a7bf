// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class ButtonEdit : TextEdit
    {
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemButtonEdit(); }
        public new RepositoryItemButtonEdit Properties { get { return (RepositoryItemButtonEdit)base.Properties; } }
        public event ButtonPressedEventHandler ButtonClick;
        public event ButtonPressedEventHandler ButtonPressed;
        /// <summary>Raises ButtonPressed and ButtonClick for a button of Properties.Buttons.</summary>
        public void PerformClick(EditorButton button)
        {
            ButtonPressed?.Invoke(this, new ButtonPressedEventArgs(button));
            ButtonClick?.Invoke(this, new ButtonPressedEventArgs(button));
        }
        /// <summary>The visible buttons stand at the right end (the last rightmost); a click on one is a click of it. The
        /// popup and spin editors built on this one open and step by their own means.</summary>
        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            if (GetType() != typeof(ButtonEdit)) return;
            foreach (var b in Properties.Buttons)
            {
                if (!b.Visible) continue;
                var button = new Label { Dock = DockStyle.Right, Width = b.Width > 0 ? b.Width : SystemInformation.VerticalScrollBarWidth + 4, Enabled = b.Enabled, Cursor = Cursors.Default,
                    BorderStyle = BorderStyle.FixedSingle, TextAlign = ContentAlignment.MiddleCenter, BackColor = SystemColors.Control,
                    Text = !string.IsNullOrEmpty(b.Caption) ? b.Caption : b.Kind == ButtonPredefines.Plus ? "+" : b.Kind == ButtonPredefines.Minus ? "-" : b.Kind == ButtonPredefines.Delete ? "x" : "..." };
                button.Click += (s, e) => PerformClick(b);
                Controls.Add(button);
            }
        }
    }
}
