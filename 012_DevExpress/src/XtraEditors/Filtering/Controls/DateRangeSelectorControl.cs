/*
 * Shows a horizontal range selector over the visible slots of a date-interval hash tree and keeps
 * the control's selection and the tree's selection in step. Setting HashTree replaces the client,
 * which subscribes to the tree's VisualUpdateRequired event, and copies the tree's range into
 * SelectedRange and its normalized form. The client maps normalized positions to whole slot
 * indices through VisibleCount and snaps dragged ranges to slot boundaries. It draws a ruler of
 * ticks with index, day and month labels and pushes the chosen range back with SelectRange. When
 * the tree asks for a visual update, the owner re-reads the selection and recalculates layout.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors;
using FontStyle = System.Drawing.FontStyle;

namespace DevExpress.XtraEditors.Filtering.Controls {
	[ToolboxItem(false)]
	public class DateRangeSelectorControl : RangeControl {
		[Browsable(false)]
		public IDateIntervalsHashTree HashTree {
			// Assigning the tree already shown does nothing. Otherwise the new client, or null for
			// no client, is assigned first, and the old client is disposed when the using block
			// ends, which detaches its event handler from the old tree.
			set {
				var client = Client as DateRangeSelectorControlClient;
				var current = client?.HashTree;
				if(current == value) {
					return;
				}
				using(client) {
					Client = value != null ? CreateClient(value) : null;
					if(value != null) {
						InitializeSelection(value);
					}
				}
			}
		}
		/// <summary>
		/// Override to supply a different client; the setter calls it only with a non-null tree.
		/// </summary>
		protected virtual IRangeControlClient CreateClient(IDateIntervalsHashTree value) {
			return new DateRangeSelectorControlClient(this, value);
		}
		/// <summary>
		/// Reached through the client's handler for the tree's VisualUpdateRequired event. It
		/// re-syncs the selection from the tree and then forces a layout pass, and does nothing
		/// when there is no tree.
		/// </summary>
		protected internal void OnVisualUpdateRequired() {
			var client = Client as DateRangeSelectorControlClient;
			var current = client?.HashTree;
			if(current != null) {
				InitializeSelection(current);
				LayoutChangedCore(true);
			}
		}
		protected override Size CalcSizeableMinSize() {
			return new Size(ScaleInteger(100), 0);
		}
		protected override Size CalcSizeableMaxSize() {
			return Size.Empty;
		}
		/// <summary>
		/// A missing begin becomes 0 and a missing end becomes VisibleCount, so open bounds select
		/// up to the edge. For example, with VisibleCount 20 and a range of 5 to null, the
		/// selection is 5..20, normalized to 0.25..1.0.
		/// </summary>
		private void InitializeSelection(IDateIntervalsHashTree hashTree) {
			var range = hashTree.GetRange();
			SelectedRange.InternalSetMinimum(range.Begin ?? 0);
			SelectedRange.InternalSetMaximum(range.End ?? hashTree.VisibleCount);
			NormalizedSelectedRange.InternalSetMinimum((int)SelectedRange.Minimum / (double)hashTree.VisibleCount);
			NormalizedSelectedRange.InternalSetMaximum((int)SelectedRange.Maximum / (double)hashTree.VisibleCount);
		}
		protected class DateRangeSelectorControlClient : IRangeControlClient, IDisposable {
			IDateIntervalsHashTree hashTree;
			DateRangeSelectorControl owner;
			/// <summary>
			/// Height of the ruler strip at the bottom, in pixels; it is also reported as
			/// RangeBoxBottomIndent, so the range box stops above the ruler.
			/// </summary>
			int rulerHeight = 45;
			public DateRangeSelectorControlClient(DateRangeSelectorControl owner, IDateIntervalsHashTree hashTree) {
				this.owner = owner;
				this.hashTree = hashTree;
				hashTree.VisualUpdateRequired += OnVisualUpdateRequired;
			}
			/// <summary>
			/// After disposal the client holds no tree, so IsValid reports false.
			/// </summary>
			void IDisposable.Dispose() {
				if(hashTree != null) {
					hashTree.VisualUpdateRequired -= OnVisualUpdateRequired;
				}
				hashTree = null;
				owner = null;
				GC.SuppressFinalize(this);
			}
			void OnVisualUpdateRequired(object sender, EventArgs e) {
				owner.OnVisualUpdateRequired();
			}
			public IDateIntervalsHashTree HashTree { get { return hashTree; } }
			bool IRangeControlClient.IsValidType(Type type) {
				return true;
			}
			Rectangle IRangeControlClient.CalculateSelectionBounds(RangeControlPaintEventArgs e, Rectangle selection) {
				return selection;
			}
			void IRangeControlClient.UpdateHotInfo(RangeControlHitInfo hitInfo) {
			}
			void IRangeControlClient.UpdatePressedInfo(RangeControlHitInfo hitInfo) {
			}
			void IRangeControlClient.OnClick(RangeControlHitInfo hitInfo) {
			}
			bool IRangeControlClient.IsValid {
				get {
					return hashTree != null;
				}
			}
			string IRangeControlClient.InvalidText {
				get {
					return "There are no data available.";
				}
			}
			object IRangeControlClient.GetOptions() {
				return this;
			}
			bool IRangeControlClient.SupportOrientation(RangeControlClientOrientation orientation) {
				return orientation == RangeControlClientOrientation.Horizontal;
			}
			bool IRangeControlClient.IsCustomRuler { get { return false; } }
			string IRangeControlClient.RulerToString(int index) {
				return string.Empty;
			}
			System.Collections.Generic.List<object> IRangeControlClient.GetRuler(RulerInfoArgs e) {
				return null;
			}
			object IRangeControlClient.RulerDelta {
				get {
					return 1.0;
				}
			}
			/// <summary>
			/// One ruler step is one slot.
			/// </summary>
			double IRangeControlClient.NormalizedRulerDelta {
				get {
					return 1.0 / HashTree.VisibleCount;
				}
			}
			/// <summary>
			/// Truncates toward zero: with 20 slots, 0.37 gives 7.4 and then 7.
			/// </summary>
			object IRangeControlClient.GetValue(double normalizedValue) {
				return (int)(normalizedValue * HashTree.VisibleCount);
			}
			double IRangeControlClient.GetNormalizedValue(object value) {
				return (int)value / (double)HashTree.VisibleCount;
			}
			string IRangeControlClient.ValueToString(double normalizedValue) {
				return string.Empty;
			}
			int IRangeControlClient.RangeBoxTopIndent { get { return 0; } }
			int IRangeControlClient.RangeBoxBottomIndent { get { return rulerHeight; } }
			/// <summary>
			/// Widens the selection outward to whole slots by flooring the minimum and ceiling the
			/// maximum, and never lets it collapse below one slot. With 10 slots, 0.32..0.38
			/// becomes 3..4, so 0.3..0.4, and 0.3..0.3 also becomes 0.3..0.4. Results are clamped
			/// to 0..1.
			/// </summary>
			void IRangeControlClient.ValidateRange(NormalizedRangeInfo info) {
				var count = (double)HashTree.VisibleCount;
				var minimum = (int)Math.Floor(info.Range.Minimum * count);
				var maximum = (int)Math.Ceiling(info.Range.Maximum * count);
				if(maximum == minimum) {
					maximum = minimum + 1;
				}
				info.Range.Minimum = Math.Max(0.0, minimum / count);
				info.Range.Maximum = Math.Min(1.0, maximum / count);
			}
			void IRangeControlClient.OnRangeControlChanged(IRangeControl rangeControl) {
			}
			void IRangeControlClient.OnResize() {
			}
			void IRangeControlClient.Calculate(Rectangle contentRect) {
			}
			double IRangeControlClient.ValidateScale(double newScale) {
				return newScale;
			}
			void IRangeControlClient.DrawContent(RangeControlPaintEventArgs e) {
			}
			void IRangeControlClient.DrawSelection(RangeControlPaintEventArgs e) {
			}
			/// <summary>
			/// Fills a white strip rulerHeight tall at the bottom of the content and draws the
			/// border along its top. It then places one tick per visible slot at visibleIndex times
			/// scale, the pixels per slot at the current zoom. For example, a width of 400, 20
			/// slots and a VisibleRangeWidth of 1.0 give 20 px per slot.
			/// </summary>
			bool IRangeControlClient.DrawRuler(RangeControlPaintEventArgs e) {
				var penWidth = owner.ScaleInteger(1);
				var visibleCount = HashTree.VisibleCount;
				var bounds = new Rectangle(e.ContentBounds.X, e.ContentBounds.Bottom - rulerHeight, e.ContentBounds.Width, rulerHeight);
				e.Cache.FillRectangle(Brushes.White, bounds);
				e.Cache.DrawLine(new Point(e.ContentBounds.X, bounds.Y), new Point(e.ContentBounds.Right, bounds.Y), e.BorderColor, penWidth);
				var scale = bounds.Width / (visibleCount / e.RangeControl.VisibleRangeWidth);
				using(var frozenAppearance = new FrozenAppearance(AppearanceObject.ControlAppearance)) {
					var graphicsCache = (GraphicsCache)e.Cache;
					RectangleF indexRectangle = RectangleF.Empty,
						dayOfMonthRectangle = RectangleF.Empty,
						monthRectangle = RectangleF.Empty;
					// Each label row (index, day, month) remembers the last rectangle it drew and
					// skips any label that would overlap it, so crowded labels thin out instead of
					// overprinting.
					for(var visibleIndex = 0; visibleIndex < visibleCount; visibleIndex++) {
						var index = HashTree.GetIndex(visibleIndex);
						var hash = HashTree[index];
						var pX = (float)(visibleIndex * scale);
						// Non-origin slots get a tick ending 30 px above the bottom and their own
						// text centered under it; the loop then moves on to the next slot.
						if(!hash.IsOrigin) {
							e.Cache.DrawLine(new PointF(pX, bounds.Top), new PointF(pX, bounds.Bottom - 30), e.RulerColor, penWidth);
							var indexText = HashTree.GetText(index);
							var indexTextSize = frozenAppearance.CalcTextSizeInt(graphicsCache, indexText, 1000);
							var indexBounds = new RectangleF(pX - indexTextSize.Width / 2, bounds.Bottom - 30, indexTextSize.Width, indexTextSize.Height);
							if(indexRectangle.IsEmpty || !indexBounds.IntersectsWith(indexRectangle)) {
								frozenAppearance.DrawString(graphicsCache, indexText, Rectangle.Round(indexBounds), e.Cache.GetSolidBrush(e.LabelColor));
								indexRectangle = indexBounds;
							}
							continue;
						}
						// Origin ticks reach 2 px above the bottom for a year origin and 16 px
						// otherwise.
						e.Cache.DrawLine(new PointF(pX, bounds.Top), new PointF(pX, bounds.Bottom - (hash.IsYearOrigin ? 2 : 16)), e.RulerColor, penWidth);
						if(hash.IsDay) {
							var dayOfMonthText = HashTree.GetText(index - 1);
							var dayOfMonthSize = frozenAppearance.CalcTextSizeInt(graphicsCache, dayOfMonthText, 1000);
							// At the first slot the label starts 2 px right of the tick instead of
							// being centered on it.
							var dayOfMonthBounds = new RectangleF(pX + (visibleIndex == 0 ? 2 : -dayOfMonthSize.Width / 2), bounds.Bottom - 16, dayOfMonthSize.Width, dayOfMonthSize.Height);
							if(dayOfMonthRectangle.IsEmpty || !dayOfMonthBounds.IntersectsWith(dayOfMonthRectangle)) {
								frozenAppearance.DrawString(graphicsCache, dayOfMonthText, Rectangle.Round(dayOfMonthBounds), e.Cache.GetSolidBrush(e.LabelColor));
								dayOfMonthRectangle = dayOfMonthBounds;
							}
						}
						if(hash.IsMonth || hash.IsDay && hash.IsYearOrigin) {
							// The text is taken from the preceding tree index, or from two indices
							// back for a day that is also a year origin.
							var monthText = hash.IsMonth ? HashTree.GetText(index - 1) : HashTree.GetText(index - 2);
							var monthSize = frozenAppearance.CalcTextSizeInt(graphicsCache, monthText, 1000);
							var monthBounds = new RectangleF(pX + (visibleIndex == 0 ? 2 : -monthSize.Width / 2), bounds.Bottom - 2, monthSize.Width, monthSize.Height);
							if(monthRectangle.IsEmpty || !monthBounds.IntersectsWith(monthRectangle)) {
								frozenAppearance.DrawString(graphicsCache, monthText, Rectangle.Round(monthBounds), e.Cache.GetSolidBrush(e.LabelColor));
								monthRectangle = monthBounds;
							}
						}
					}
				}
				return true;
			}
			/// <summary>
			/// The values arrive as the ints produced by GetValue.
			/// </summary>
			void IRangeControlClient.OnRangeChanged(object rangeMinimum, object rangeMaximum) {
				HashTree.SelectRange((int)rangeMinimum, (int)rangeMaximum);
			}
			/// <summary>
			/// Handlers added here are discarded, so this event never reaches subscribers.
			/// </summary>
			event ClientRangeChangedEventHandler IRangeControlClient.RangeChanged {
				add { }
				remove { }
			}
		}
	}
}
