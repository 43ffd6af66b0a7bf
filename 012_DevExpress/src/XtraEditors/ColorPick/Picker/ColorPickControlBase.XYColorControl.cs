/*
 * Drives a two-axis color picker whose X and Y values (0–100) are set by clicking or dragging in
 * the content area. Mouse positions become values, and each value change raises its event and
 * calls OnPropertiesChanged. XYColorControlViewInfo maps the values back to a pixel thumb position
 * when its rects are recalculated. ZColor is a separate input that the painter reads, and changing
 * it takes the same notify path.
 */
using DevExpress.Utils.Extensions;
using System;
using System.Windows.Forms;
using System.Drawing;

namespace DevExpress.XtraEditors.ColorPick.Picker {
	class XYColorControl : ColorPickControlBase {
		int xValue;
		int yValue;
		Color zColor;
		/// <summary>
		/// Set only between mouse down and mouse up, so moves with no button pressed change
		/// nothing.
		/// </summary>
		bool isDragging;
		public XYColorControl() {
			this.zColor = Color.Empty;
		}
		public Color ZColor {
			get { return zColor; }
			set {
				// Assigning the current value returns early, so no event fires.
				if(ZColor == value)
					return;
				zColor = value;
				OnZColorChanged();
			}
		}
		public int XValue {
			get { return xValue; }
			set {
				// The value is passed through CheckRange with bounds 0 and 100 before the
				// comparison, so the stored value and the equality test use the checked result.
				value = CheckRange(value, 0, 100);
				if(XValue == value)
					return;
				xValue = value;
				OnXValueChanged();
			}
		}
		public int YValue {
			get { return yValue; }
			set {
				value = CheckRange(value, 0, 100);
				if(YValue == value)
					return;
				yValue = value;
				OnYValueChanged();
			}
		}
		protected override void OnMouseDown(MouseEventArgs e) {
			base.OnMouseDown(e);
			UpdateValuesWithMouse(e.Location);
			// Capturing the mouse keeps move and up messages coming while the pointer is outside
			// the control, so a drag can finish cleanly.
			Capture = true;
			isDragging = true;
		}
		protected override void OnMouseUp(MouseEventArgs e) {
			base.OnMouseUp(e);
			Capture = false;
			isDragging = false;
		}
		protected override void OnMouseMove(MouseEventArgs e) {
			base.OnMouseMove(e);
			if(isDragging)
				UpdateValuesWithMouse(e.Location);
		}
		/// <summary>
		/// With a 200×100 content rect, a point at (50, 25) gives XValue 100·50/200 = 25 and YValue
		/// 100·(1 − 25/100) = 75, so the top edge is 100 and the bottom edge is 0.
		/// </summary>
		void UpdateValuesWithMouse(Point point) {
			Rectangle bounds = ViewInfo.ContentRect;
			double x = CheckRange(point.X, 0, bounds.Width);
			double y = CheckRange(point.Y, 0, bounds.Height);
			XValue = Round(100.0 * x / bounds.Width);
			YValue = Round(100.0 * (1 - (y / bounds.Height)));
		}
		public event EventHandler ZColorChanged;
		public event EventHandler XValueChanged;
		public event EventHandler YValueChanged;
		/// <summary>
		/// Subscribers are notified before OnPropertiesChanged runs.
		/// </summary>
		protected virtual void OnZColorChanged() {
			if(ZColorChanged != null)
				ZColorChanged(this, EventArgs.Empty);
			OnPropertiesChanged();
		}
		protected virtual void OnXValueChanged() {
			if(XValueChanged != null)
				XValueChanged(this, EventArgs.Empty);
			OnPropertiesChanged();
		}
		protected virtual void OnYValueChanged() {
			if(YValueChanged != null)
				YValueChanged(this, EventArgs.Empty);
			OnPropertiesChanged();
		}
		protected override ColorPickControlBasePainter CreatePainter() {
			return new XYColorControlPainter();
		}
		protected override ColorPickControlBaseViewInfo CreateViewInfo() {
			return new XYColorControlViewInfo(this);
		}
		/// <summary>
		/// Narrows the base ViewInfo to the XY type that CreateViewInfo supplies, so ContentRect
		/// and ThumbPosition can be read without a cast at each use.
		/// </summary>
		internal new XYColorControlViewInfo ViewInfo {
			get { return (XYColorControlViewInfo)base.ViewInfo; }
		}
	}
	class XYColorControlViewInfo : ColorPickControlBaseViewInfo {
		Point thumbPosition;
		public XYColorControlViewInfo(XYColorControl owner)
			: base(owner) {
			thumbPosition = Point.Empty;
		}
		/// <summary>
		/// The thumb position is recomputed after the base rects, because it depends on the
		/// ContentRect those produce.
		/// </summary>
		protected override void CalcRects() {
			base.CalcRects();
			CalcThumbPosition();
		}
		void CalcThumbPosition() {
			thumbPosition = new Point(CalcXThumbPosition(), CalcYThumbPosition());
		}
		protected override Rectangle CalcContentRectCore(Rectangle bounds) {
			return bounds.WithInflate(1, 1);
		}
		protected virtual int CalcXThumbPosition() {
			// Width 200 and XValue 25 give x = 50.
			return Round(ContentRect.Width * Owner.XValue / 100.0);
		}
		protected virtual int CalcYThumbPosition() {
			// The Y axis is inverted to match the mouse mapping: height 100 and YValue 75 give y =
			// 100 − 75 = 25.
			return ContentRect.Height - Round(ContentRect.Height * Owner.YValue / 100.0);
		}
		public Point ThumbPosition { get { return thumbPosition; } }
		internal new XYColorControl Owner {
			get { return (XYColorControl)base.Owner; }
		}
	}
}
