// Stand-in for the DevExpress library: DevExpress.XtraEditors.FormIconOptions.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class FormIconOptions
    {
        readonly Form form;
        public FormIconOptions(Form form) { this.form = form; }
        public Icon Icon { get { return form.Icon; } set { form.Icon = value; } }
        public bool ShowIcon { get { return form.ShowIcon; } set { form.ShowIcon = value; } }
    }
}
