// Stand-in for the DevExpress library: DevExpress.XtraEditors.CheckEdit (a check box).
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.Menu;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class CheckEdit : CheckBox
    {
        private readonly RepositoryItemCheckEdit _properties = new RepositoryItemCheckEdit();
        bool reverting;
        public CheckEdit() { _properties.OwnerEdit = this; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemCheckEdit Properties => _properties;
        public IDXMenuManager MenuManager { get; set; }
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        /// <summary>The check state as a Boolean; Nothing or DBNull is unchecked.</summary>
        [Bindable(true)]
        public object StyleController { get; set; }
        public object EditValue { get => Checked; set => Checked = value != null && !(value is DBNull) && Convert.ToBoolean(value); }
        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;
        /// <summary>EditValueChanging runs before the change (the old value still set) and may cancel it; a checked
        /// radio-group member unchecks the others.</summary>
        protected override void OnCheckedChanged(EventArgs e)
        {
            if (reverting) return;
            bool value = Checked;
            reverting = true; Checked = !value; reverting = false;
            ChangingEventArgs a = new ChangingEventArgs(!value, value);
            EditValueChanging?.Invoke(this, a);
            if (a.Cancel || Checked == value) return;
            reverting = true; Checked = value; reverting = false;
            if (Checked && _properties.RadioGroupIndex >= 0 && Parent != null)
                foreach (Control c in Parent.Controls)
                    if (c != this && c is CheckEdit other && other.Properties.RadioGroupIndex == _properties.RadioGroupIndex) other.Checked = false;
            base.OnCheckedChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }
}
