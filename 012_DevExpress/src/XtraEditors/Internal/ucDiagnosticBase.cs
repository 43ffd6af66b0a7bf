using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.LookAndFeel;
using DbC = System.Diagnostics.Contracts;

namespace DevExpress.XtraEditors.Internal {
	/// <summary>
	/// Base class for runtime diagnostic tools (e.g. skin diagnostics).
	/// </summary>
	[ToolboxItem(false)]
	[Browsable(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public abstract partial class ucDiagnosticBase : XtraUserControl {
		/// <summary>
		/// Counts timer ticks in progress; InAutoUpdate is true only while a tick is refreshing.
		/// </summary>
		int autoUpdating;
		/// <summary>
		/// Specifies whether the collected data may be refreshed.
		/// </summary>
		protected bool canUpdate = true;
		/// <summary>
		/// Binds the data grid, sets up its columns and configures the timer used to refresh the diagnostic display.
		/// </summary>
		public ucDiagnosticBase() {
			InitializeComponent();
			// The data source is bound before SetUpColumns, which reads columns 0 to 2; a source
			// that yields fewer than three columns makes that method throw.
			dataGridView.DataSource = this.GetDataSource();
			SetUpColumns();
			autoUpdateTimer.Enabled = false;
			// The timer stays off until the auto-update check box turns it on and then ticks every
			// 250 ms.
			autoUpdateTimer.Interval = 250;
			autoUpdateTimer.Tick += autoUpdateTimer_Tick;
		}
		/// <summary>
		/// Updates the look and feel of the data grid.
		/// </summary>
		protected override void OnLookAndFeelChanged() {
			base.OnLookAndFeelChanged();
			// Grid colours are taken again from the current skin so the plain DataGridView follows
			// the look and feel.
			dataGridViewCellStyle1.BackColor = LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.ControlLight);
			dataGridView.BackgroundColor = LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.Window);
			dataGridViewCellStyle2.BackColor = LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.Window);
			dataGridViewCellStyle2.ForeColor = LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.ControlText);
		}
		/// <summary>
		/// Sets up general column settings (desired width, desired alignement of the displayed property value).
		/// </summary>
		protected virtual void SetUpColumns() {
			// Column widths are DPI-scaled; for example, 150 becomes 300 at 200% scaling.
			dataGridView.Columns[0].Width = ScaleUtils.ScaleValue(150);
			dataGridView.Columns[1].Width = ScaleUtils.ScaleValue(50);
			dataGridView.Columns[1].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
			dataGridView.Columns[2].Width = ScaleUtils.ScaleValue(80);
			dataGridView.Columns[2].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
		}
		/// <summary>
		/// Sets the initial auto-update state and loads the collected data.
		/// </summary>
		protected override void OnLoad(EventArgs e) {
			base.OnLoad(e);
			// A subclass override wins; otherwise auto-update starts on when Ctrl is held while
			// the control loads.
			ceAutoUpdate.Checked = AutoUpdateInitialState ?? ((Control.ModifierKeys & Keys.Control) == Keys.Control);
			DoUpdateData();
		}
		/// <summary>
		/// Specifies whether or not auto-update of the collected data is turned on by default.
		/// </summary>
		protected virtual bool? AutoUpdateInitialState { get { return null; } }
		/// <summary>
		/// Gets a value indicating whether all collected data should be shown irrespective of its value at the given moment.
		/// </summary>		
		protected bool ShowAll { get { return this.showAllCheck.Checked; } }
		
		/// <summary>
		/// Gets a value indicating whether the control is in the state of auto-update.
		/// </summary>
		protected bool InAutoUpdate { get { return autoUpdating > 0; } }
		/// <summary>
		///  On button click refreshes all collected data.
		/// </summary>
		private void btnUpdate_Click(object sender, EventArgs e) {
			// Manual and timer refreshes keep the scroll position, while changes to the filter or
			// category jump back to the top.
			DoUpdateData(true);
		}
		/// <summary>
		/// On checkbox value change refreshes all collected data.
		/// </summary>
		private void showAllCheck_CheckedChanged(object sender, EventArgs e) {
			DoUpdateData();
		}
		/// <summary>
		///  Auto-updates collected data using the defined timer.
		/// </summary>
		private void autoUpdateTimer_Tick(object sender, EventArgs e) {
			autoUpdating++;
			DoUpdateData(true);
			autoUpdating--;
		}
		/// <summary>
		/// Specifies whether or not data should be periodically updated.
		/// </summary>
		private void autoUpdate_CheckedChanged(object sender, EventArgs e) {
			// The manual Update button is disabled while the timer refreshes automatically.
			btnUpdate.Enabled = !ceAutoUpdate.Checked;
			autoUpdateTimer.Enabled = ceAutoUpdate.Checked;
		}
		/// <summary>
		/// Resets collected data.
		/// </summary>
		private void reset_Click(object sender, EventArgs e) {
			OnReset();
		}

		/// <summary>
		/// Refreshes the collected data.
		/// </summary>
		protected void DoUpdateData() {
			DoUpdateData(false);
		}

		/// <summary>
		/// Refreshes the collected data, optionally keeping the current scroll position of the data grid.
		/// </summary>
		protected void DoUpdateData(bool preserveScrollPos) {
			// Redraw is suspended so clearing and refilling the list does not flicker, and the
			// finally block always resumes it.
			ControlUtils.SuspendRedraw(dataGridView);
			int firstDisplayedRow = dataGridView.FirstDisplayedScrollingRowIndex;
			try {
				// With canUpdate false the refresh is skipped, but redraw is still suspended and
				// resumed.
				if(canUpdate)
					OnUpdate();
			}
			finally {
				// The old first row is clamped to the new row count; for example, 40 with 12 rows
				// gives 11. If the grid is empty or nothing was scrolled, the position is left
				// alone.
				if(preserveScrollPos && firstDisplayedRow != -1 && dataGridView.RowCount > 0)
					dataGridView.FirstDisplayedScrollingRowIndex = Math.Min(firstDisplayedRow, dataGridView.RowCount - 1);
				ControlUtils.ResumeRedraw(dataGridView);
			}
		}

        /// <summary>
        /// Gets the data collection object to be displayed by the control.
        /// </summary>
        protected abstract object GetDataSource();

        /// <summary>
        /// Refreshes the collected data.
        /// </summary>
        protected abstract void OnUpdate();

        /// <summary>
        /// Resets the collected data.
        /// </summary>
        protected abstract void OnReset();

        /// <summary>
        /// Allows descendants to add their own controls while the control is being initialized.
        /// </summary>
        protected virtual void InitializeAdditionalComponents() { }

        /// <summary>
        /// Gets a string containing the captional text displayed in the ShowAll checkbox.
        /// </summary>
        protected virtual string GetShowAllCaption() { return "Show All Counters"; }

        /// <summary>
        /// Gets the size of the initial/minimal control's display area.
        /// </summary>
        protected virtual Size GetInitialSize() { return new Size(298, 584); }
    }
}
