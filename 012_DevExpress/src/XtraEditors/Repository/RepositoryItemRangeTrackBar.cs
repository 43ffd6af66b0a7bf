/*
 * Configures a track bar whose value is a pair of thumbs, a minimum and a maximum, rather than one
 * position. Values move between the edit-value form, a TrackBarRangeObject whose ends go through
 * the inherited single-value conversions, and the internal TrackBarRange of ints, which
 * CheckRangeValue clamps into Minimum..Maximum. It also supplies the range editor's view info and
 * painter and a tooltip format string with designer serialize and reset support.
 */
namespace DevExpress.XtraEditors.Repository {
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.Drawing.Drawing2D;
	using System.ComponentModel;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.Utils;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Skins;
	using DevExpress.XtraEditors.ToolboxIcons;
	using DevExpress.Utils.Text;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.Utils.Design;

	/// <summary>
	/// Represents the editor used to select a range of values in the specified range limits.
	/// </summary>
	[ToolboxBitmap(typeof(ToolboxIconsRootNS), "RangeTrackBarControl.bmp")]
	public class RepositoryItemRangeTrackBar : RepositoryItemTrackBar {
		public RepositoryItemRangeTrackBar() {
			// Setting the default here keeps ShouldSerializeValueToolTipFormatString false until
			// the string is changed.
			this.ValueToolTipFormatString = DefaultValueToolTipFormatString;
		}
		internal static readonly string DefaultValueToolTipFormatString = "Min={0},Max={1}";
		/// <summary>
		/// Null when the owning editor is not a RangeTrackBarControl.
		/// </summary>
		protected RangeTrackBarControl OwnerEdit { get { return base.OwnerEdit as RangeTrackBarControl; } }
		/// <summary>
		/// Anything other than a TrackBarRange, including null, becomes an empty range at Minimum,
		/// e.g. (0, 0) for limits 0..10.
		/// </summary>
		protected internal virtual TrackBarRange ConvertRangeValue(object val) {
			if(val is TrackBarRange)
				return CheckRangeValue((TrackBarRange)val);
			return new TrackBarRange(Minimum, Minimum);
		}
		protected internal object ConvertEditValueToRange(object val) {
			// Each end is converted separately with the single-value conversion; values of other
			// types pass through unchanged.
			if(val is TrackBarRangeObject) {
				TrackBarRangeObject range = (TrackBarRangeObject)val;
				int minimum = ConvertEditValueToValue(range.Minimum);
				int maximum = ConvertEditValueToValue(range.Maximum);
				return new TrackBarRange(minimum, maximum);
			}
			return val;
		}
		protected internal object ConvertRangeToEditValue(TrackBarRange range) {
			object minimum = ConvertValueToEditValue(range.Minimum);
			object maximum = ConvertValueToEditValue(range.Maximum);
			return new TrackBarRangeObject(minimum, maximum);
		}
		/// <summary>
		/// Single values are returned unchanged; range clamping is left to CheckRangeValue and the
		/// TrackBarRange overload below.
		/// </summary>
		protected internal override int CheckValue(int val) { return val; } 
		protected virtual TrackBarRange CheckValue(TrackBarRange range) {
			return new TrackBarRange(
				range.Minimum < Minimum ? Minimum : range.Minimum
				, range.Maximum > Maximum ? Maximum : range.Maximum);
		}
		protected internal RangeTrackBarViewInfo CreateViewInfo() { return new RangeTrackBarViewInfo(this); }
		protected internal RangeTrackBarPainter CreatePainter() { return new RangeTrackBarPainter(); }
		protected internal TrackBarRange CheckRangeValue(TrackBarRange val) {
			TrackBarRange newValue = TrackBarRange.Empty;
			newValue = val;
			// Each end is clamped into Minimum..Maximum on its own: with limits 0..10, (-5, 15)
			// becomes (0, 10) and (3, 7) is returned as is.
			newValue.Minimum = Math.Min(Math.Max(Minimum, newValue.Minimum), Maximum);
			newValue.Maximum = Math.Max(Math.Min(Maximum, newValue.Maximum), Minimum);
			return newValue;
		}
		/// <summary>
		/// Redeclared without override only to give SmallChange and LargeChange range-specific
		/// defaults of 1 and 5; both read and write the base properties.
		/// </summary>
		[System.ComponentModel.DefaultValue(1), DXCategory(CategoryName.Behavior)]
		[Description("Gets or sets a value by which the position of the left or right slider changes when the user uses arrow keys or the MoveLeft / MoveRight method is called.")]
		public int SmallChange {
			get { return base.SmallChange; }
			set { base.SmallChange = value; }
		}
		[System.ComponentModel.DefaultValue(5), DXCategory(CategoryName.Behavior)]
		[Description("Gets or sets a value by which the position of the left or right slider changes when the user presses the PageUp or PageDown key or the MoveLargeLeft / MoveLargeRight method is called.")]
		public int LargeChange {
			get { return base.LargeChange; }
			set { base.LargeChange = value; }
		}
		/// <summary>
		/// The single int value is the width of the range, e.g. (2, 7) gives 5; val must be a
		/// TrackBarRange or the cast throws.
		/// </summary>
		protected internal override int ConvertValue(object val) { return ((TrackBarRange)val).Maximum - ((TrackBarRange)val).Minimum; }
		/// <summary>
		/// Hidden from the property grid, code completion and serialization while still forwarding
		/// to the base value.
		/// </summary>
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool AllowMouseWheel { get { return base.AllowMouseWheel; } set { base.AllowMouseWheel = value; } }
		[System.ComponentModel.Browsable(false)]
		public override string EditorTypeName { get { return "RangeTrackBarControl"; } }
		/// <summary>
		/// The string is serialized only when it differs, by ordinal comparison, from the default,
		/// and Reset restores that default.
		/// </summary>
		private bool ShouldSerializeValueToolTipFormatString() {
			return !String.Equals(ValueToolTipFormatString, DefaultValueToolTipFormatString);
		}
		private void ResetValueToolTipFormatString() { this.ValueToolTipFormatString = DefaultValueToolTipFormatString; }
		[System.ComponentModel.Localizable(true)]
		[ Description("Gets or sets the string used to format the tooltip displaying the minimum and maximum values of the current range."), DXCategory(CategoryName.Appearance)]
		public string ValueToolTipFormatString { get; set; }
	}
}
