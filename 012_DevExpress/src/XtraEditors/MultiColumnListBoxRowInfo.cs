/*
 * Models one row of a multi-column list box and the cells inside it.
 * MultiColumnListBoxRowInfo.Calc fills the row's cell strings, image index and tag from the owning
 * view info. The row then serves those values to painting code and to accessibility clients
 * through IAccessibleGridRow. MultiColumnListBoxCell wraps a row and a column index for
 * accessibility, and MultiColumnListBoxCellInfo works out where and how one cell is painted. Both
 * cell types read the row's RecordStrings, so the row's Calc must run before they are asked for
 * values.
 */
using System;
using System.Collections.Specialized;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Popup;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Designer;
using System.Drawing.Imaging;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.Data;
using DevExpress.Data.Linq.Helpers;
using System.Data;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Paint;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Accessibility;
using DevExpress.Data.Filtering.FastExpressionCompiler;
using DevExpress.Utils.Behaviors;
using DevExpress.Data.Filtering.Helpers;
namespace DevExpress.XtraEditors{
	using System;
	using System.Collections.Specialized;
	using System.Drawing;
	using System.Windows.Forms;
	using DevExpress.Utils;
	using DevExpress.XtraEditors.Popup;
	using DevExpress.Utils.Drawing;
	using System.Drawing.Imaging;
	using DevExpress.LookAndFeel;
	using DevExpress.Accessibility;
	using DevExpress.Utils.Behaviors;
	using DevExpress.Utils.Serializing.Helpers;
/// <summary>
/// Per-row layout and data, with Hot, Selected, Pressed and Disabled kept as bits of one
/// ObjectState value.
/// </summary>
internal class MultiColumnListBoxRowInfo : IAccessibleGridRow {
		StringCollection recordStrings;
		MultiColumnListBoxViewInfo viewInfoCore;
		int rowIndex, imageIndex;
		Rectangle boundsCore;
		object tagCore;
		/// <summary>
		/// Flag set that the Disabled, Hot, Pressed and Selected properties read and write bit by
		/// bit, so several flags can be on at once.
		/// </summary>
		public virtual ObjectState State { get; set; }
		public MultiColumnListBoxRowInfo(MultiColumnListBoxViewInfo viewInfo, int rowIndex) {
			this.viewInfoCore = viewInfo;
			this.recordStrings = new StringCollection();
			this.rowIndex = rowIndex;
			this.boundsCore = Rectangle.Empty;
			this.State = ObjectState.Normal;
			this.tagCore = null;
		}
		public int ImageIndex {
			get { return imageIndex; }
			set { imageIndex = value; }
		}
		public object Tag {
			get { return tagCore; }
			set { tagCore = value; }
		}
		public int RowIndex {
			get { return rowIndex; }
			set { rowIndex = value; }
		}
		/// <summary>
		/// List box rows have no data-controller handle, so this is a fixed -1.
		/// </summary>
		public int RowHandle { get { return -1; } }
		public StringCollection RecordStrings { get { return recordStrings; } }
		public virtual Rectangle Bounds {
			get { return boundsCore; }
			set { boundsCore = value; }
		}
		AccessibleRole IAccessibleGridRow.Role {
			get { return AccessibleRole.Row; }
		}
		int IAccessibleGridRow.Index {
			get { return RowIndex; }
		}
		string IAccessibleGridRow.GetName() {
			// The localized row-name pattern is filled with RowIndex as its single format
			// argument.
			return string.Format(AccLocalizer.Active.GetLocalizedString(AccStringId.GridRowName), RowIndex);
		}
		string IAccessibleGridRow.GetValue() {
			// Joins the visible cells, each followed by ";", so cells "A" and "B" give "A;B;". A
			// cell past the collected strings comes back null and adds just ";".
			string res = "";
			for(int n = 0; n < Form.Properties.Columns.VisibleCount; n++) {
				res += GetCellValue(n) + ";";
			}
			return res;
		}
		/// <summary>
		/// Owning list box, reached through the view info the row was created with.
		/// </summary>
		internal MultiColumnListBox Form { get { return viewInfoCore.Form; } }
		AccessibleStates IAccessibleGridRow.GetState() { return AccessibleStates.None; }
		int IAccessibleGridRow.CellCount { get { return this.Form.Properties.Columns.VisibleCount; } }
		IAccessibleGridRowCell IAccessibleGridRow.GetCell(int index) {
			return new MultiColumnListBoxCell(this, index);
		}
		public Image GetCellImage(int cellIndex) {
			// Only cells with an index of zero or less get the image, and only when the form shows
			// images and ImageIndex is not -1.
			if(cellIndex > 0 || !viewInfoCore.Form.IsImage || ImageIndex == -1) return null;
			return ImageCollection.GetImageListImage(viewInfoCore.Form.ImageList, ImageIndex);
		}
		public string GetCellName(int cellIndex) {
			// Cell name comes from the caption of that column's header, or null when the view info
			// has no header for the index.
			LookUpColumnHeaderObjectInfoArgs info = viewInfoCore.GetHeaderInfo(cellIndex);
			return (info != null ? info.Caption : null);
		}
		public string GetCellValue(int cellIndex) {
			// Returns null rather than throwing when the index is beyond the strings gathered by
			// Calc, for example before Calc has run.
			if(cellIndex >= this.RecordStrings.Count) return null;
			return this.RecordStrings[cellIndex];
		}
		public object GetRow() {
			// Maps RowIndex back to the source record through the DataController behind the
			// properties' DataAdapter.
			return ((DataController)Form.Properties.DataAdapter).GetRow(RowIndex);
		}
		public Rectangle GetCellBounds(int cellIndex) {
			return viewInfoCore.GetCellBounds(this, cellIndex);
		}
		string IAccessibleGridRow.GetDefaultAction() {
			return AccLocalizer.Active.GetLocalizedString(AccStringId.SelectDefaultAction);
		}
		void IAccessibleGridRow.DoDefaultAction() {
			// The default accessible action makes this row the hot item.
			Form.HotItemIndex = this.rowIndex;
		}
		bool IAccessibleGridRow.HasFooter { get { return false; } }
		int IAccessibleGridRow.FooterCount { get { return 0; } }
		GridFooterPanelAccessibleObject IAccessibleGridRow.GetFooter(int index) { return null; }
		bool IAccessibleGridRow.HasSummary { get { return false; } }
		int IAccessibleGridRow.SummaryCount { get { return 0; } }
		FooterCellAccessibleObject IAccessibleGridRow.GetSummary(int index) { return null; }
		public bool Disabled {
			get { return GetState(ObjectState.Disabled); }
			set { SetState(ObjectState.Disabled, value); }
		}
		public bool Hot {
			get { return GetState(ObjectState.Hot); }
			set { SetState(ObjectState.Hot, value); }
		}
		public bool Pressed {
			get { return GetState(ObjectState.Pressed); }
			set { SetState(ObjectState.Pressed, value); }
		}
		public bool Selected {
			get { return GetState(ObjectState.Selected); }
			set { SetState(ObjectState.Selected, value); }
		}
		/// <summary>
		/// Appends one display string per header in header order, so string i lines up with column
		/// i. With no headers, nothing is added and ImageIndex and Tag keep their previous values.
		/// </summary>
		public void Calc(int index, Rectangle bounds) {
			RowIndex = index;
			Bounds = bounds;
			foreach(LookUpColumnHeaderObjectInfoArgs header in viewInfoCore.Headers) {
				this.RecordStrings.Add(
					viewInfoCore.GetCellString(header, this.rowIndex));
				ImageIndex = Convert.ToInt32(Form.Properties.GetDataSourceValue("ImageIndex", this.rowIndex));
				Tag = viewInfoCore.GetDataSourceRow(this.rowIndex);
			}
		}
		bool GetState(ObjectState state) {
			// True when any bit of the given flag is set in State.
			return (State & state) != 0;
		}
		void SetState(ObjectState state, bool value) {
			// Sets or clears only the given bit and leaves the other flags as they are.
			if(value) State |= state;
			else State &= ~state;
		}
	}
	/// <summary>
	/// Accessible view of one cell, which holds just the row and the column index and delegates
	/// everything to the row.
	/// </summary>
	internal class MultiColumnListBoxCell : IAccessibleGridRowCell {
		MultiColumnListBoxRowInfo row;
		int cellIndex;
		public MultiColumnListBoxCell(MultiColumnListBoxRowInfo row, int cellIndex) {
			this.cellIndex = cellIndex;
			this.row = row;
		}
		internal MultiColumnListBoxRowInfo Row { get { return row; } }
		/// <summary>
		/// Unlike GetCellValue, this indexes RecordStrings directly, so an index past the collected
		/// strings throws.
		/// </summary>
		public string Value { get { return row.RecordStrings[this.cellIndex]; } }
		public Image Image { get { return row.GetCellImage(cellIndex); } }
		public virtual Rectangle Bounds { get { return row.GetCellBounds(cellIndex); } }
		IAccessibleGridRow IRow { get { return row; } }
		string IAccessibleGridRowCell.GetDefaultAction() { return IRow.GetDefaultAction(); }
		BaseAccessible IAccessibleGridRowCell.GetEdit() { return null; }
		void IAccessibleGridRowCell.DoDefaultAction() {
			IRow.DoDefaultAction();
		}
		/// <summary>
		/// Selection requests are accepted and ignored.
		/// </summary>
		void IAccessibleGridRowCell.Select(AccessibleSelection flags) {
		}
		string IAccessibleGridRowCell.GetName() { return row.GetCellName(this.cellIndex); }
		string IAccessibleGridRowCell.GetValue() { return row.GetCellValue(cellIndex); }
		AccessibleStates IAccessibleGridRowCell.GetState() {
			AccessibleStates res = AccessibleStates.ReadOnly;
			// Cells are always reported read-only, and they are also reported invisible when their
			// computed bounds are empty.
			if(this.Bounds.IsEmpty) res |= AccessibleStates.Invisible;
			return res;
		}
	}
	/// <summary>
	/// Paint-time data for one cell: layout rectangles, image attributes and a private appearance,
	/// computed by Calc.
	/// </summary>
	public class MultiColumnListBoxCellInfo {
		MultiColumnListBoxRowInfo row;
		int index;
		internal MultiColumnListBoxCellInfo(int cellIndex, MultiColumnListBoxRowInfo row) {
			// Each cell has its own appearance object, so the changes made in
			// UpdatePaintAppearance affect only this cell.
			this.PaintAppearance = new FrozenAppearance();
			this.row = row;
			this.index = cellIndex;
		}
		public object Row { get { return row.GetRow(); } }
		public int RowIndex { get { return row.RowIndex; } }
		public int ColumnIndex { get { return index; } }
		public string Value { get { return row.RecordStrings[index]; } }
		public Image Image { get { return row.GetCellImage(ColumnIndex); } }
		public bool HasImage { get { return Image != null; } }
		public Rectangle Bounds { get { return row.GetCellBounds(ColumnIndex); } }
		public Rectangle ImageBounds { get; internal set; }
		public Rectangle ValueBounds { get; internal set; }
		public ImageAttributes ImageAttributes { get; internal set; }
		public AppearanceObject PaintAppearance { get; private set; }
		public bool AllowGlyphSkinning { get { return row.Form != null && row.Form.AllowGlyphSkinning == DefaultBoolean.True; } }
		public object Tag { get { return row.Tag; } }
		/// <summary>
		/// The appearance is updated before the content layout, and the layout works from the cell
		/// bounds the view info reports for this column.
		/// </summary>
		internal void Calc(GraphicsCache cache, MultiColumnListBoxViewInfo viewInfo) {
			UpdatePaintAppearance(viewInfo);
			CalcContent(cache, viewInfo, Bounds);
		}		
		internal virtual void CalcContent(GraphicsCache cache, MultiColumnListBoxViewInfo viewInfo, Rectangle bounds) {
			// Spacing values are scaled for the current DPI. With unscaled values, bounds
			// (0,0,100,20) and a 16x16 image give ImageBounds (2,2,16,16) and ValueBounds
			// (23,0,77,19). With no image the same bounds give ValueBounds (2,0,96,19).
			int border = viewInfo.ScaleInteger(1);
			int imageTextDelta = viewInfo.ScaleInteger(2);
			int textTextDelta = viewInfo.ScaleInteger(5);
			if(HasImage) {
				ImageBounds = new Rectangle(bounds.Left + imageTextDelta, bounds.Top + ((bounds.Height - Image.Height) / 2), Image.Width, Image.Height);
				ValueBounds = new Rectangle(ImageBounds.Right + textTextDelta, bounds.Top, bounds.Right - ImageBounds.Right - textTextDelta, bounds.Height - border);
				// The image colorizing attributes follow the grid's fore color.
				ImageAttributes = ImageColorizer.GetColoredAttributes(viewInfo.AppearanceGrid.GetForeColor());
			}
			else ValueBounds = new Rectangle(bounds.Left + imageTextDelta, bounds.Top, bounds.Width - imageTextDelta * 2, bounds.Height - border);
		}
		internal virtual void UpdatePaintAppearance(MultiColumnListBoxViewInfo viewInfo) {
			// Text is kept on one line and cut with an ellipsis, and the column header sets its
			// horizontal alignment.
			PaintAppearance.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter;
			PaintAppearance.TextOptions.WordWrap = WordWrap.NoWrap;
			PaintAppearance.TextOptions.HAlignment = GetTextAlignment(viewInfo);
			if(viewInfo.AppearanceGrid != null) {
				PaintAppearance.Font = viewInfo.AppearanceGrid.Font;
				PaintAppearance.ForeColor = viewInfo.AppearanceGrid.ForeColor;
			}
			// The hot color is applied first and the selected color second, so a row that is both
			// hot and selected is painted with the selected color.
			if(row.RowIndex == viewInfo.HotItemIndex) PaintAppearance.ForeColor = GetHighlightedForeColor(viewInfo);
			if(viewInfo.SelectedItemIndexes.Contains(this.row.RowIndex)) PaintAppearance.ForeColor = GetSelectedForeColor(viewInfo);
		}
		HorzAlignment GetTextAlignment(MultiColumnListBoxViewInfo viewInfo) {
			// Converts the header's Alignment to HorzAlignment by shifting its numeric value up by
			// one.
			return (HorzAlignment)(((LookUpColumnHeaderObjectInfoArgs)viewInfo.Headers[index]).Alignment + 1);
		}
		Color GetHighlightedForeColor(MultiColumnListBoxViewInfo vi) {
			// Under an active skin, the skin's translation of ControlText is used, falling back to
			// the grid fore color when that translation is empty. Without a skin, the view info's
			// ActiveBorder system color is used.
			var skin = CommonSkins.GetSkin(vi.Form.LookAndFeel);
			if(skin != null && vi.IsSkined) {
				var res = skin.TranslateColor(SystemColors.ControlText);
				return res.IsEmpty ? vi.AppearanceGrid.ForeColor : res;
			}
			return vi.GetSystemColor(SystemColors.ActiveBorder);
		}
		Color GetSelectedForeColor(MultiColumnListBoxViewInfo vi) {
			// Same lookup as the hot color, but it translates HighlightText and falls back to the
			// system HighlightText when no skin is active.
			var skin = CommonSkins.GetSkin(vi.Form.LookAndFeel);
			if(skin != null && vi.IsSkined) {
				var res = skin.TranslateColor(SystemColors.HighlightText);
				return res.IsEmpty ? vi.AppearanceGrid.ForeColor : res;
			}
			return vi.GetSystemColor(SystemColors.HighlightText);
		}
	}
}
