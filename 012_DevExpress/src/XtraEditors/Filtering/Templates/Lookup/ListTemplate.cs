/*
 * Lookup ListTemplate docks a search box at the top, with a table below it. The table holds a
 * multi-column checkable value list across both columns, and More and Fewer buttons in its second
 * row. The search box filters the value list, which it has as its Client. Height limits come from
 * a LookupAutoSizeHelper that is given all four parts, so it is created only after
 * InitializeComponent.
 */
namespace DevExpress.XtraEditors.Filtering.Templates.Lookup {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using DevExpress.Utils.Controls;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Filtering.Controls;
	using DevExpress.XtraEditors.Repository;

	[ToolboxItem(false)]
	[Browsable(false)]
	public class ListTemplate : XtraUserControl, IXtraResizableControl {
		readonly LookupAutoSizeHelper helper;
		private IContainer components;
		private TableLayoutPanel tableLayoutPanel;
		private SimpleButton Part_MoreButton;
		private SimpleButton Part_FewerButton;
		private SearchControl Part_SearchControl;
		private FilterValuesControl Part_Values;

		public ListTemplate() {
			InitializeComponent();
			// Must run after InitializeComponent, since all four parts passed here are created
			// there.
			this.helper = new LookupAutoSizeHelper(Part_Values, Part_SearchControl, Part_MoreButton, Part_FewerButton);
		}
		/// <summary>
		/// Showing or hiding the search box makes SearchAutoSizeHelper reposition the table that
		/// holds the values.
		/// </summary>
		private void Part_SearchControl_VisibleChanged(object sender, EventArgs e) => SearchAutoSizeHelper.UpdatePartValuesPosition(tableLayoutPanel, Part_SearchControl);

		protected override void OnParentBackColorChanged(EventArgs e) {
			base.OnParentBackColorChanged(e);
			// The value list is checked again whenever the parent's back colour changes.
			LookupAutoSizeHelper.CheckParentBackColor(Part_Values);
		}

		Size IXtraResizableControl.MinSize {
			// MinSize and MaxSize report the same helper height, so the host gives the control a
			// fixed height.
			get { return new Size(MinimumSize.Width, helper.GetBestHeight(this, Padding.Vertical)); }
		}
		Size IXtraResizableControl.MaxSize {
			get { return new Size(0, helper.GetBestHeight(this, Padding.Vertical)); }
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// Part_Values is set as the search box's Client both on the control and on its Properties.
		/// </summary>
		private void InitializeComponent() {
			tableLayoutPanel = new TableLayoutPanel();
			Part_Values = new FilterValuesControl();
			Part_FewerButton = new SimpleButton();
			Part_MoreButton = new SimpleButton();
			Part_SearchControl = new SearchControl();
			tableLayoutPanel.SuspendLayout();
			((ISupportInitialize)Part_Values).BeginInit();
			((ISupportInitialize)Part_SearchControl.Properties).BeginInit();
			SuspendLayout();

			tableLayoutPanel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			tableLayoutPanel.ColumnCount = 2;
			tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 35F));
			tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 65F));
			tableLayoutPanel.Controls.Add(Part_Values, 0, 0);
			tableLayoutPanel.Controls.Add(Part_FewerButton, 1, 1);
			tableLayoutPanel.Controls.Add(Part_MoreButton, 0, 1);
			tableLayoutPanel.Location = new Point(0, 19);
			tableLayoutPanel.Margin = new System.Windows.Forms.Padding(0);
			tableLayoutPanel.Name = "tableLayoutPanel";
			tableLayoutPanel.RowCount = 2;
			tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
			tableLayoutPanel.RowStyles.Add(new RowStyle());
			tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
			tableLayoutPanel.Size = new Size(220, 121);
			tableLayoutPanel.TabIndex = 2;

			Part_Values.AccessibleName = "Values";
			Part_Values.CheckOnClick = true;
			tableLayoutPanel.SetColumnSpan(Part_Values, 2);
			Part_Values.Dock = DockStyle.Fill;
			Part_Values.Location = new Point(0, 0);
			Part_Values.Margin = new System.Windows.Forms.Padding(0, 0, 0, 2);
			Part_Values.MultiColumn = true;
			Part_Values.Name = "Part_Values";
			Part_Values.SelectionMode = SelectionMode.MultiExtended;
			Part_Values.Size = new Size(220, 95);
			Part_Values.TabIndex = 0;

			Part_FewerButton.AutoSize = true;
			Part_FewerButton.Dock = DockStyle.Fill;
			Part_FewerButton.Location = new Point(77, 99);
			Part_FewerButton.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
			Part_FewerButton.Name = "Part_FewerButton";
			Part_FewerButton.Size = new Size(143, 22);
			Part_FewerButton.TabIndex = 2;
			Part_FewerButton.Text = "Fewer...";

			Part_MoreButton.AutoSize = true;
			Part_MoreButton.Dock = DockStyle.Fill;
			Part_MoreButton.Location = new Point(0, 99);
			Part_MoreButton.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
			Part_MoreButton.Name = "Part_MoreButton";
			Part_MoreButton.Size = new Size(77, 22);
			Part_MoreButton.TabIndex = 1;
			Part_MoreButton.Text = "More...";

			Part_SearchControl.Client = Part_Values;
			Part_SearchControl.Dock = DockStyle.Top;
			Part_SearchControl.Location = new Point(0, 0);
			Part_SearchControl.Margin = new System.Windows.Forms.Padding(0);
			Part_SearchControl.Name = "Part_SearchControl";
			Part_SearchControl.Properties.AccessibleName = "Search";
			Part_SearchControl.Properties.Buttons.AddRange(new EditorButton[] {
				new ClearButton(),
				new SearchButton()});
			Part_SearchControl.Properties.Client = Part_Values;
			Part_SearchControl.Properties.EditValueChangedDelay = 250;
			Part_SearchControl.Properties.EditValueChangedFiringMode = EditValueChangedFiringMode.Buffered;
			Part_SearchControl.Size = new Size(220, 20);
			Part_SearchControl.TabIndex = 3;
			Part_SearchControl.VisibleChanged += new EventHandler(Part_SearchControl_VisibleChanged);

			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			Controls.Add(Part_SearchControl);
			Controls.Add(tableLayoutPanel);
			Margin = new System.Windows.Forms.Padding(0);
			MinimumSize = new Size(210, 0);
			Name = "ListTemplate";
			Size = new Size(220, 140);
			tableLayoutPanel.ResumeLayout(false);
			tableLayoutPanel.PerformLayout();
			((ISupportInitialize)Part_Values).EndInit();
			((ISupportInitialize)Part_SearchControl.Properties).EndInit();
			ResumeLayout(false);
		}

		#endregion
	}
}
