// Stand-in for the DevExpress library: DevExpress.XtraEditors.CheckedComboBoxEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Linq;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>Shows the checked items' text; a click opens a list of check boxes, closing it raises Properties.CloseUp.</summary>
    public class CheckedComboBoxEdit : TextBox
    {
        public CheckedComboBoxEdit() { ReadOnly = true; Properties = new RepositoryItemCheckedComboBoxEdit(); }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RepositoryItemCheckedComboBoxEdit Properties { get; private set; }

        /// <summary>The values of the checked items.</summary>
        public object MenuManager { get; set; }
        /// <summary>
        /// The value here is a list of the checked values; DevExpress gives them as one string
        /// joined by the separator character.
        /// </summary>
        public object EditValue { get { return Properties.Items.Where(i => i.CheckState == CheckState.Checked).Select(i => i.Value).ToList(); } set { SetEditValue(value); } }

        /// <summary>Checks the items whose value is in the given list (or equals the given value), unchecks the rest.</summary>
        public void SetEditValue(object value)
        {
            // A string counts as one value here; DevExpress splits it at the separator.
            var values = value is System.Collections.IEnumerable && !(value is string) ? ((System.Collections.IEnumerable)value).Cast<object>().ToList() : new List<object> { value };
            foreach (var item in Properties.Items)
                item.CheckState = values.Any(v => Equals(v, item.Value)) ? CheckState.Checked : CheckState.Unchecked;
        }
        public event EventHandler<GetDisplayTextEventArgs> GetDisplayText;
        public void RefreshEditValue()
        {
            var e = new GetDisplayTextEventArgs(EditValue, string.Join(", ", Properties.Items.Where(i => i.CheckState == CheckState.Checked).Select(i => i.ToString())));
            GetDisplayText?.Invoke(this, e);
            Text = e.DisplayText;
        }
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            var list = new CheckedListBox { CheckOnClick = true, Width = Math.Max(Width, 150), Height = 120 };
            foreach (var item in Properties.Items) list.Items.Add(item, item.CheckState == CheckState.Checked);
            var host = new ToolStripDropDown { Padding = Padding.Empty };
            host.Items.Add(new DevExpress.Utils.ControlHost(list) { Padding = Padding.Empty });
            // However the list closes, its ticks are kept and reported accepted; DevExpress drops
            // them on Escape.
            host.Closed += (s, a) =>
            {
                for (int i = 0; i < list.Items.Count; i++)
                    Properties.Items[i].CheckState = list.GetItemCheckState(i);
                RefreshEditValue();
                Properties.RaiseCloseUp(this, new CloseUpEventArgs(true));
            };
            host.Show(this, new Point(0, Height));
        }
    }
}
