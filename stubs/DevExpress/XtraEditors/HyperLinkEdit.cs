// Stand-in for the DevExpress library: DevExpress.XtraEditors.HyperLinkEdit.
using System;

namespace DevExpress.XtraEditors
{
    /// <summary>A text editor whose text is a link: a double click raises OpenLink and, unless handled, starts the link.</summary>
    public class HyperLinkEdit : TextEdit
    {
        public event EventHandler<DevExpress.XtraEditors.Controls.OpenLinkEventArgs> OpenLink;
        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            var a = new DevExpress.XtraEditors.Controls.OpenLinkEventArgs(Text);
            OpenLink?.Invoke(this, a);
            if (!a.Handled && !string.IsNullOrEmpty(Convert.ToString(a.EditValue))) try { System.Diagnostics.Process.Start(Convert.ToString(a.EditValue)); } catch (Exception) { }
        }
    }
}
