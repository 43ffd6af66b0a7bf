/*
 * Shows skin counters of the category picked in a radio group above the grid. A change of
 * category, the ShowAll checkbox or the base class's update path ends in OnUpdate. OnUpdate
 * refills the bound counters list through ReportCounters and then highlights cells through
 * SelectMaxCounters. Because that list is the grid's data source, clearing and adding to it
 * rebuilds the grid rows. OnReset clears the list and resets the shared SkinCounters data.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins.Info;
using static DevExpress.Skins.Info.SkinCounters;
using DevExpress.Utils;
using DbC = System.Diagnostics.Contracts;

namespace DevExpress.XtraEditors.Internal {
	/// <summary>
	/// Allows you to check total skin data load, as well as diagnose skinning process.
	/// </summary>
	[ToolboxItem(false)]
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]   
    public class ucSkinCountersDiagnostic: ucDiagnosticBase{
        private DevExpress.XtraEditors.RadioGroup typeRadio;
        /// <summary>
        /// Field initializers run before the base constructor, so this list already exists when the
        /// base constructor asks GetDataSource for it.
        /// </summary>
        BindingList<Counter> counters = new BindingList<Counter>();
        /// <summary>
        /// Builds the UI of the control.
        /// </summary>
        public ucSkinCountersDiagnostic() {
            typeRadio = new XtraEditors.RadioGroup();
            typeRadio.BackColor = System.Drawing.Color.Transparent;
            typeRadio.Dock = System.Windows.Forms.DockStyle.Top;
            // Docked at the top, the radio group spans the control's width with a height of 24
            // scaled for DPI.
            typeRadio.Size = new System.Drawing.Size(ClientSize.Width, ScaleUtils.ScaleValue(24));
            typeRadio.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            typeRadio.Properties.Items.AddEnum<CounterType>();
            typeRadio.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow;
            // SkinInfoBinding is the category shown first.
            typeRadio.EditValue = CounterType.SkinInfoBinding;
            typeRadio.EditValueChanged+=new EventHandler(typeRadio_EditValueChanged);
            typeRadio.Parent = this;
        }
        void typeRadio_EditValueChanged(object sender, EventArgs e) {
            DoUpdateData();
        }
        /// <summary>
        /// Gets a value indicating activelly selected skin counters category.
        /// </summary>
        protected CounterType CounterType { get{ return (CounterType) typeRadio.EditValue; } }

        protected override object GetDataSource() {
            return counters;
        }
        /// <summary>
        /// Refreshes data collected by skin counters.
        /// </summary>
        protected override void OnUpdate() {
            SelectMaxCounters(ReportCounters(CounterType));
        }
        /// <summary>
        /// Resets data collected by skin counters.
        /// </summary>
        protected override void OnReset() {
            counters.Clear();
            SkinCounters.Reset();
        }
        /// <summary>
        /// Fills the displayed list with the counters of the given category.
        /// </summary>
        IEnumerable<Counter> ReportCounters(CounterType type) {
            counters.Clear();
            var qry = SkinCounters.GetCounters();
            // The RawSkinDataLoad category applies no type filter and lists counters of every
            // type.
            if(type != CounterType.RawSkinDataLoad)
                qry = qry.Where(c => c.Type == type);
            // Unless ShowAll is checked, counters with a value of zero are left out.
            if(!ShowAll)
                qry = qry.Where(c => c.Value > 0);
            foreach(var c in qry)
                counters.Add(c);
            // Returns the query itself rather than the list, so each enumeration in
            // SelectMaxCounters evaluates it again.
            return qry;
        }
        /// <summary>
        /// Calculates max counters, highlights them.
        /// </summary>
        void SelectMaxCounters(IEnumerable<Counter> displayCounters) {
            // Takes the three largest values, duplicates included. For example, values 9, 9, 5, 2
            // give {9, 9, 5}, so every row holding 9 or 5 is selected, which can be more than
            // three rows.
            var maxValues = displayCounters.OrderByDescending(x => x.Value).Select(x => x.Value).Take(3).ToArray();
            var maxSizes = displayCounters.OrderByDescending(x => x.MemSize).Select(x => x.MemSize).Take(3).ToArray();
            dataGridView.ClearSelection();
            foreach(DataGridViewRow row in dataGridView.Rows) {
                // Column 1 holds the counter value as int and column 2 the memory size as long;
                // the casts depend on this column order.
                if(Array.IndexOf(maxValues, row.Cells[1].Value) != -1 && (int)row.Cells[1].Value > 0)
                    row.Cells[1].Selected = true;
                if(Array.IndexOf(maxSizes, row.Cells[2].Value) != -1 && (long)row.Cells[2].Value > 0)
                    row.Cells[2].Selected = true;
                // Clears per-cell selection colors so that top-value cells use the grid's default
                // selection colors; only the rule below overrides them.
                row.Cells[1].Style.SelectionBackColor = System.Drawing.Color.Empty;
                row.Cells[1].Style.SelectionForeColor = System.Drawing.Color.Empty;
                var name = (string)row.Cells[0].Value;
                // A LoadBlob or SetPixel counter above 1 is always selected and drawn in blue on
                // red, whether or not it is among the top values.
                if(name.StartsWith("LoadBlob") || name.StartsWith("SetPixel")) {
                    if((int)row.Cells[1].Value > 1) {
                        row.Cells[1].Selected = true;
                        row.Cells[1].Style.SelectionBackColor = System.Drawing.Color.Red;
                        row.Cells[1].Style.SelectionForeColor = System.Drawing.Color.Blue;
                    }
                }
            }
        }
    }
}
