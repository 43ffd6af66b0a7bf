/*
 * Two filter templates that report their size limits to a host layout through
 * IXtraResizableControl. DateSelectorTemplate holds one date range selector that fills it, and
 * returns the MinimumSize and MaximumSize set in InitializeComponent. DateTreeTemplate puts a
 * search box in a fixed 20-pixel row above a checkable date tree that takes the rest of a
 * one-column table. It asks a DatesTreeAutoSizeHelper for its height, and builds that helper only
 * after InitializeComponent has created both parts.
 */
namespace DevExpress.XtraEditors.Filtering.Templates.DateTimeRange {
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;
	using DevExpress.Utils.Controls;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Filtering.Controls;
	using DevExpress.XtraEditors.Repository;

	[ToolboxItem(false)]
	[Browsable(false)]
	public class DateSelectorTemplate: XtraUserControl, IXtraResizableControl {
		private IContainer components;
		private DateRangeSelectorControl Part_Values;

		public DateSelectorTemplate() {
			InitializeComponent();
		}
		
		/// <summary>
		/// Returns the designer value of 210 by 140, so the host can never shrink the selector
		/// below 140 pixels high.
		/// </summary>
		Size IXtraResizableControl.MinSize {
			get { return MinimumSize; }
		}
		
		/// <summary>
		/// Returns 0 by 140; because min and max heights match, the height is fixed, and a zero
		/// MaximumSize width sets no width limit on a WinForms control.
		/// </summary>
		Size IXtraResizableControl.MaxSize {
			get { return MaximumSize; }
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		
		private void InitializeComponent() {
			Part_Values = new DateRangeSelectorControl();
			SuspendLayout();
			
			Part_Values.AccessibleName = "Range";
			Part_Values.Dock = DockStyle.Fill;
			Part_Values.Location = new Point(0, 0);
			Part_Values.Margin = new System.Windows.Forms.Padding(0);
			Part_Values.Name = "Part_Values";
			Part_Values.Size = new Size(220, 140);
			Part_Values.TabIndex = 0;
			
			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			Controls.Add(Part_Values);
			MaximumSize = new Size(0, 140);
			MinimumSize = new Size(210, 140);
			Name = "DateSelectorTemplate";
			Size = new Size(220, 140);

			ResumeLayout(false);
		}
		
		#endregion
	}

	[ToolboxItem(false)]
	[Browsable(false)]
	public class DateTreeTemplate : XtraUserControl, IXtraResizableControl {
		readonly DatesTreeAutoSizeHelper helper;
		private IContainer components;
		private TableLayoutPanel tableLayoutPanel;
		private SearchControl Part_SearchControl;
		private DatesFilterTreeControl Part_Values;

		public DateTreeTemplate() {
			InitializeComponent();
			// Must follow InitializeComponent, because the helper is given the tree and search
			// box, which exist only after it runs.
			this.helper = new DatesTreeAutoSizeHelper(Part_Values, Part_SearchControl);
		}
		/// <summary>
		/// Each time the search box is shown or hidden, the tree's place in the table is updated
		/// through SearchAutoSizeHelper.
		/// </summary>
		private void Part_SearchControl_VisibleChanged(object sender, System.EventArgs e) => SearchAutoSizeHelper.UpdatePartValuesPosition(tableLayoutPanel, Part_SearchControl);

		protected override void OnParentBackColorChanged(System.EventArgs e) {
			base.OnParentBackColorChanged(e);
			// Lets LookupAutoSizeHelper adjust the tree whenever the parent's back colour changes.
			LookupAutoSizeHelper.CheckParentBackColor(Part_Values);
		}

		System.Drawing.Size DevExpress.Utils.Controls.IXtraResizableControl.MinSize {
			// Min and max both use the same helper height, so the height is fixed and only the
			// width can vary, from MinimumSize.Width (210) upward.
			get { return new System.Drawing.Size(MinimumSize.Width, helper.GetBestHeight(this, Padding.Vertical)); }
		}
		System.Drawing.Size DevExpress.Utils.Controls.IXtraResizableControl.MaxSize {
			get { return new System.Drawing.Size(0, helper.GetBestHeight(this, Padding.Vertical)); }
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		private void InitializeComponent() {
			tableLayoutPanel = new TableLayoutPanel();
			Part_SearchControl = new SearchControl();
			Part_Values = new DatesFilterTreeControl();
			tableLayoutPanel.SuspendLayout();
			((ISupportInitialize)Part_SearchControl.Properties).BeginInit();
			((ISupportInitialize)Part_Values).BeginInit();
			SuspendLayout();

			tableLayoutPanel.ColumnCount = 1;
			tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
			tableLayoutPanel.Controls.Add(Part_SearchControl, 0, 0);
			tableLayoutPanel.Controls.Add(Part_Values, 0, 1);
			tableLayoutPanel.Dock = DockStyle.Fill;
			tableLayoutPanel.Location = new Point(0, 0);
			tableLayoutPanel.Name = "tableLayoutPanel";
			tableLayoutPanel.RowCount = 2;
			tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
			tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
			tableLayoutPanel.Size = new Size(220, 140);
			tableLayoutPanel.TabIndex = 0;

			Part_SearchControl.Client = Part_Values;
			Part_SearchControl.Dock = DockStyle.Top;
			Part_SearchControl.Location = new Point(0, 0);
			Part_SearchControl.Margin = new System.Windows.Forms.Padding(0);
			Part_SearchControl.Name = "Part_SearchControl";
			Part_SearchControl.Properties.AccessibleName = "Search";
			Part_SearchControl.Properties.Buttons.AddRange(new EditorButton[] {
				new SearchByButton(),
				new ClearButton(),
				new SearchButton()});
			Part_SearchControl.Properties.EditValueChangedDelay = 250;
			Part_SearchControl.Properties.EditValueChangedFiringMode = EditValueChangedFiringMode.Buffered;
			Part_SearchControl.Properties.SearchByMembers = "Year;Month;Day";
			Part_SearchControl.Properties.ShowSearchByButton = true;
			Part_SearchControl.Size = new Size(220, 20);
			Part_SearchControl.TabIndex = 1;
			Part_SearchControl.VisibleChanged += Part_SearchControl_VisibleChanged;

			Part_Values.AccessibleName = "Values";
			Part_Values.CheckOnClick = true;
			Part_Values.Dock = DockStyle.Fill;
			Part_Values.Location = new Point(0, 20);
			Part_Values.Margin = new System.Windows.Forms.Padding(0);
			Part_Values.Name = "Part_Values";
			Part_Values.SelectionMode = SelectionMode.MultiExtended;
			Part_Values.Size = new Size(220, 120);
			Part_Values.TabIndex = 0;

			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			Controls.Add(tableLayoutPanel);
			Margin = new System.Windows.Forms.Padding(0);
			MinimumSize = new Size(210, 0);
			Name = "DateTreeTemplate";
			Size = new Size(240, 140);
			tableLayoutPanel.ResumeLayout(false);
			((ISupportInitialize)Part_Values).EndInit();
			((ISupportInitialize)Part_SearchControl.Properties).EndInit();
			ResumeLayout(false);
		}

		#endregion
	}
}
