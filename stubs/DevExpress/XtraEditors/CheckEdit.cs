// Stand-in for the DevExpress library: DevExpress.XtraEditors.CheckEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class CheckEdit : CheckBox
    {
        public RepositoryItemCheckEdit Properties { get; } = new RepositoryItemCheckEdit();
        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;
        bool reverting;
        /// <summary>Checked as the value; EditValueChanging may cancel a change.</summary>
        public object EditValue { get { return Checked; } set { Checked = value is bool && (bool)value; } }
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        protected override void OnCheckedChanged(EventArgs e)
        {
            if (reverting) return;
            ChangingEventArgs a = new ChangingEventArgs(!Checked, Checked);
            EditValueChanging?.Invoke(this, a);
            if (a.Cancel) { reverting = true; Checked = !Checked; reverting = false; return; }
            base.OnCheckedChanged(e);
            EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
    }
}
