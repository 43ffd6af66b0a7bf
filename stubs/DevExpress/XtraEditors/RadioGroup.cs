// Stand-in for the DevExpress library: DevExpress.XtraEditors.RadioGroup.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A panel of radio buttons, one for each item of Properties.Items; EditValue is the checked item's value.
    /// An EditValue that no item has (yet) is kept, and items added later check the one that has it.</summary>
    public class RadioGroup : Panel
    {
        /// <summary>Properties.ReadOnly: the choice can't be changed.</summary>
        public bool ReadOnly { get => Properties.ReadOnly; set => Properties.ReadOnly = value; }
        int selectedIndex = -1;
        bool filling;
        object editValue;
        public RadioGroup() { Properties.Items.Changed += (s, e) => { selectedIndex = Properties.Items.GetItemIndexByValue(editValue); Fill(); }; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemRadioGroup Properties { get; } = new RepositoryItemRadioGroup();
        public object MenuManager { get; set; }
        public event EventHandler SelectedIndexChanged;
        public event EventHandler EditValueChanged;
        public int SelectedIndex
        {
            get { return selectedIndex; }
            set
            {
                if (value < -1 || value >= Properties.Items.Count) value = -1;
                if (value == selectedIndex) return;
                selectedIndex = value;
                editValue = value >= 0 ? Properties.Items[value].Value : null;
                filling = true;
                for (int i = 0; i < Controls.Count; i++) ((RadioButton)Controls[i]).Checked = i == value;
                filling = false;
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public object EditValue
        {
            get { return editValue; }
            set
            {
                int index = Properties.Items.GetItemIndexByValue(value);
                if (index < 0 && selectedIndex < 0)
                {
                    if (Equals(value, editValue)) return;
                    editValue = value;
                    EditValueChanged?.Invoke(this, EventArgs.Empty);
                    return;
                }
                SelectedIndex = index;
                if (index < 0) editValue = value;
            }
        }
        void Fill()
        {
            Controls.Clear();
            for (int i = 0; i < Properties.Items.Count; i++)
            {
                var item = Properties.Items[i];
                int index = i;
                var rb = new RadioButton { Text = item.Description, Enabled = item.Enabled, Checked = i == selectedIndex };
                rb.CheckedChanged += (s, e) => { if (!filling && rb.Checked && !Properties.ReadOnly) SelectedIndex = index; };
                Controls.Add(rb);
            }
            Arrange();
        }
        /// <summary>The items fill the editor in rows of Properties.Columns cells (0: as many rows of 20 px as fit, and the
        /// columns the items then need), left to right, each cell an equal share of the editor.</summary>
        void Arrange()
        {
            int n = Controls.Count;
            if (n == 0) return;
            int fit = Math.Max(1, Height / 20), columns = Properties.Columns > 0 ? Properties.Columns : (n + fit - 1) / fit;
            int rows = (n + columns - 1) / columns, w = Width / columns, h = Height / rows;
            for (int i = 0; i < n; i++) Controls[i].Bounds = new System.Drawing.Rectangle(i % columns * w + 2, i / columns * h, w - 2, h);
        }
        protected override void OnSizeChanged(EventArgs e) { base.OnSizeChanged(e); Arrange(); }
    }
}
