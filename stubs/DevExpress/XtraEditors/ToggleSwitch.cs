// Stand-in for the DevExpress library: DevExpress.XtraEditors.ToggleSwitch.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class ToggleSwitch : CheckBox
    {
        public ToggleSwitch() { Properties = new RepositoryItemToggleSwitch(); }
        public event EventHandler Toggled;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemToggleSwitch Properties { get; private set; }
        public bool IsOn { get { return Checked; } set { Checked = value; } }
        /// <summary>A read-only switch keeps its state: the user can't toggle it.</summary>
        public bool ReadOnly { get { return !AutoCheck; } set { AutoCheck = !value; } }
        public object MenuManager { get; set; }
        /// <summary>The data the designer binds the switch to (the task's completion date).</summary>
        public object DataContext { get; set; }
        public object StyleController { get; set; }
        public object EditValue { get { return IsOn; } set { IsOn = value is bool b && b; } }
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            Text = Checked ? Properties.OnText : Properties.OffText;
            Toggled?.Invoke(this, EventArgs.Empty);
        }
        /// <summary>The tooltip text (kept; the stand-in shows no tooltip of its own).</summary>
        public string ToolTip { get; set; } = "";
    }
}
