/*
 * ListTemplate shows a checkable list of group values that fills the control. It gives the host
 * one height for both MinSize and MaxSize, so the control's height follows the item count. That
 * height is capped at MaxRowCount rows and includes the list border and the control's vertical
 * padding.
 */
namespace DevExpress.XtraEditors.Filtering.Templates.Group {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using DevExpress.Utils.Controls;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Filtering.Controls;

	[ToolboxItem(false)]
	[Browsable(false)]
	public class ListTemplate : XtraUserControl, IXtraResizableControl {
		/// <summary>
		/// Upper limit on how many item rows count toward the reported height.
		/// </summary>
		protected const int MaxRowCount = 10;
		protected const int BorderWidth = 1;
		private IContainer components;
		private FilterGroupValuesControl Part_GroupValues;

		public ListTemplate() {
			InitializeComponent();
		}

		Size IXtraResizableControl.MinSize {
			get { return new Size(MinimumSize.Width, CalcListBoxHeight(Part_GroupValues) + Padding.Vertical); }
		}
		Size IXtraResizableControl.MaxSize {
			get { return new Size(0, CalcListBoxHeight(Part_GroupValues) + Padding.Vertical); }
		}
		/// <summary>
		/// With ItemHeight 16 and 3 items, visibleRows = min(160, 48) = 48. An empty list counts as
		/// 1 row (16), and 25 items are capped at 160. The border painter then grows that client
		/// rectangle to its outer bounds, and the height of those bounds is returned.
		/// </summary>
		private static int CalcListBoxHeight(CheckedListBoxControl list) {
			int visibleRows = Math.Min(list.ViewInfo.ItemHeight * MaxRowCount, list.ViewInfo.ItemHeight * (list.ItemCount > 0 ? list.ItemCount : 1));
			BorderObjectInfoArgs args = new BorderObjectInfoArgs(null, new Rectangle(0, 0, list.ViewInfo.BestColumnWidth, visibleRows), null);
			return list.ViewInfo.BorderPainter.CalcBoundsByClientRectangle(args).Height;
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		private void InitializeComponent() {
			Part_GroupValues = new FilterGroupValuesControl();
			((ISupportInitialize)Part_GroupValues).BeginInit();
			SuspendLayout();

			Part_GroupValues.AccessibleName = "Values";
			Part_GroupValues.CheckOnClick = true;
			Part_GroupValues.Dock = DockStyle.Fill;
			Part_GroupValues.Location = new Point(0, 0);
			Part_GroupValues.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
			Part_GroupValues.SelectionMode = SelectionMode.MultiExtended;
			Part_GroupValues.Name = "Part_GroupValues";
			Part_GroupValues.Size = new Size(220, 95);
			Part_GroupValues.TabIndex = 0;

			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			Controls.Add(Part_GroupValues);
			Margin = new System.Windows.Forms.Padding(0);
			MinimumSize = new Size(210, 0);
			Name = "ListTemplate";
			Size = new Size(220, 140);
			((ISupportInitialize)Part_GroupValues).EndInit();
			ResumeLayout(false);
		}

		#endregion
	}
}
