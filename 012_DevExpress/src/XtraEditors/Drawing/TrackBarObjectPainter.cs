/*
 * Supplies trackbar drawing pieces: info args that can carry a TrackBarViewInfo, an Office 2003
 * thumb painter that picks colours from the Hot and Pressed state bits, and a trackbar painter
 * that builds thumb outlines from fixed offsets around the thumb origin and passes them to
 * DrawThumb. LabelsLayoutCalculator places tick labels. Calculate first finds the label baseline
 * (labelsTop) and, when ticks are on both sides of a non-autosized trackbar, the largest label
 * extent. It then sets each label's position along the track from its value, clamps it into
 * ContentRect and lets CalcRectangle place it across the track by tick style and orientation.
 */
namespace DevExpress.XtraEditors.Drawing {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Styles.Helpers;
    using DevExpress.Utils.Text;
    using DevExpress.Utils.Drawing.Helpers;
    using DevExpress.XtraEditors.Registrator.ViewInfo;
    using DevExpress.XtraEditors.Helpers;
    using DevExpress.XtraEditors.Repository;

    /// <summary>
    /// The single-argument constructor leaves ViewInfo null, while the thumb drawing methods below
    /// read e.ViewInfo to get the thumb width.
    /// </summary>
    public class TrackBarObjectInfoArgs : StyleObjectInfoArgs {
        private TrackBarViewInfo viewInfo;
        public TrackBarObjectInfoArgs(AppearanceObject style) {
            SetAppearance(style);
            this.viewInfo = null;
        }
        public TrackBarObjectInfoArgs(AppearanceObject style, TrackBarViewInfo vi) {
            SetAppearance(style);
            this.viewInfo = vi;
        }
        public TrackBarViewInfo ViewInfo { get { return viewInfo; } }
    }

    public class Office2003TrackBarThumbPainter : Office2003ButtonObjectPainter {
        /// <summary>
        /// State is a bit set, so Hot and Pressed are tested separately and can both be true at
        /// once.
        /// </summary>
        private bool IsHot(TrackBarObjectInfoArgs e) {
            return (e.State & ObjectState.Hot) != 0;
        }
        private bool IsPressed(TrackBarObjectInfoArgs e) {
            return (e.State & ObjectState.Pressed) != 0;
        }
        /// <summary>
        /// A thumb that is not hot gets the normal brush even when the Pressed bit is set; Pressed
        /// only changes the result together with Hot.
        /// </summary>
        public Brush GetThumbFillBrush(TrackBarObjectInfoArgs e) {
            if (!IsHot(e)) {
                return GetNormalBackBrush(e);
            }
            return GetHotBackBrush(e, IsPressed(e));
        }
        /// <summary>
        /// Uses the same rule as the fill brush: Pressed matters only when Hot is also set.
        /// </summary>
        public Color GetThumbBorderColor(TrackBarObjectInfoArgs e) {
            if (!IsHot(e)) {
                return GetBorderColor(e);
            }
            return GetHotBorderColor(e, IsPressed(e));
        }
    }

    public class Office2003TrackBarObjectPainter : TrackBarObjectPainter {
        protected Brush GetFillBrush(TrackBarObjectInfoArgs e) {
            // Creates a new thumb painter on each call only to take its state-dependent brush.
            Office2003TrackBarThumbPainter painter = new Office2003TrackBarThumbPainter();
            return painter.GetThumbFillBrush(e);
        }
        /// <summary>
        /// bMirror and hot are not used here; the fill colour follows the Hot and Pressed bits of
        /// e.State.
        /// </summary>
        public override void FillThumb(TrackBarObjectInfoArgs e, bool bMirror, Point[] polygon, bool hot) {
            e.Graphics.FillPolygon(GetFillBrush(e), polygon);
        }
        protected virtual Color GetForeColor(TrackBarObjectInfoArgs e) {
            Office2003TrackBarThumbPainter painter = new Office2003TrackBarThumbPainter();
            return painter.GetThumbBorderColor(e);
        }
        public override void DrawArrowThumb(TrackBarObjectInfoArgs e, bool bMirror) {
            // Offsets are relative to the thumb origin: a pentagon halfWidth to each side, from y
            // -9 to a tip at (0, 11). A best width of 11 gives halfWidth 5 by integer division, so
            // corners sit at x -5 and 5.
            int halfWidth = GetThumbBestWidth(e.ViewInfo) / 2;
            int[,] points = new int[,] { {0, 11}, {-halfWidth, 6}, {-halfWidth, -9}, {halfWidth, -9}, {halfWidth, 6} };
            // addLinePoints is points shifted by one place, so points[i] to addLinePoints[i]
            // traces each of the five edges of the closed outline, all in the one border colour.
            int[,] addLinePoints = new int[,] { {-halfWidth, 6}, {-halfWidth, -9}, {halfWidth, -9}, {halfWidth, 6}, {0, 11} };
            Color foreColor = GetForeColor(e);
            Color[] borderColors = new Color[] { foreColor, foreColor, foreColor, foreColor, foreColor };
            DrawThumb(e, bMirror, points, addLinePoints, borderColors, 5);
        }

        public override void DrawRectThumb(TrackBarObjectInfoArgs e) {
            int halfWidth = GetThumbBestWidth(e.ViewInfo) / 2;
            // A rectangle 22 units tall centred on the origin, with addLinePoints again shifted by
            // one to give the four edges; bMirror is passed as false.
            int[,] points = new int[,] { { -halfWidth, 11 }, { -halfWidth, -11 }, { halfWidth, -11 }, { halfWidth, 11 } };
            int[,] addLinePoints = new int[,] { { -halfWidth, -11 }, { halfWidth, -11 }, { halfWidth, 11 }, { -halfWidth, 11 } };
            Color foreColor = GetForeColor(e);
            Color[] borderColors = new Color[] { foreColor, foreColor, foreColor, foreColor };
            DrawThumb(e, false, points, addLinePoints, borderColors, 4);
        }
    }

    public class LabelsLayoutCalculator {
        protected TrackBarViewInfo ViewInfo { get; set; }

        public LabelsLayoutCalculator(TrackBarViewInfo viewInfo) {
            this.ViewInfo = viewInfo;
        }
        /// <summary>
        /// Largest label extent across the track: height for horizontal, width for vertical.
        /// Calculate recomputes it only for non-autosized Both tick style; otherwise it keeps its
        /// earlier value.
        /// </summary>
        public int LabelsMaxHeight { get; set; }

        /// <summary>
        /// Label baseline across the track, set by Calculate and read by CalcRectangle, so
        /// CalcRectangle gives stale results before Calculate runs.
        /// </summary>
        public int labelsTop;
        public void Calculate() {
            this.labelsTop = CalcLabelsTop();
            // Must run before the label loop, because the mirror branch of CalcRectangle calls
            // CalcTopMirror, which reads LabelsMaxHeight.
            if (!this.ViewInfo.Item.AutoSize && this.ViewInfo.Item.TickStyle == TickStyle.Both)
                LabelsMaxHeight = CalcLabelsMaxHeight();

            foreach(TrackBarLabelInfo publicLabelViewInfo in this.ViewInfo.Labels)
                Calculate(publicLabelViewInfo);
        }
        
        private int CalcLabelsTop() {
            RepositoryItemTrackBar item = this.ViewInfo.Item;
            // For vertical orientation the ClientRect X minus Y difference is added, e.g.
            // ClientRect at (10, 4) adds 6; horizontal adds nothing.
            int deltaWithMirrorRect = item.Orientation == Orientation.Vertical ? this.ViewInfo.ClientRect.X - this.ViewInfo.ClientRect.Y : 0;
            if (this.ViewInfo.TickStyle == TickStyle.BottomRight || this.ViewInfo.TickStyle == TickStyle.Both)
                return this.ViewInfo.PointsRect.Bottom + deltaWithMirrorRect;
            // TopLeft reflects PointsRect.Y about MirrorPoint.Y: MirrorPoint.Y 20 and PointsRect.Y
            // 12 give 28 plus the delta.
            if (this.ViewInfo.TickStyle == TickStyle.TopLeft)
                return 2 * this.ViewInfo.MirrorPoint.Y - this.ViewInfo.PointsRect.Y + deltaWithMirrorRect;
            return this.ViewInfo.PointsRect.Y + deltaWithMirrorRect;
        }

        public void Calculate(TrackBarLabelInfo info) {
            // Hidden labels get empty bounds and no further layout.
            if (!info.Label.Visible) {
                info.Bounds = Rectangle.Empty;
                return;
            }

            RepositoryItemTrackBar item = this.ViewInfo.Item;
            // Pixels per unit of value. When Minimum equals Maximum this float division yields
            // Infinity or NaN, and the guards below keep it from being used.
            float scaleFactor = (float)this.ViewInfo.PointsRect.Width / (item.Maximum - item.Minimum);
            if (item.Orientation == Orientation.Horizontal) {
                int newX = 0;
                if (item.Minimum != item.Maximum) {
                    // Right-to-left measures from Maximum so the scale runs the other way.
                    // Example: Minimum 0, Maximum 10, PointsRect.X 20, width 200, value 3 gives
                    // scale 20 and x = 20 + 60 + LabelDeltaX - (Width + 1) / 2.
                    int val = this.ViewInfo.IsRightToLeft ? item.Maximum - info.Label.Value : info.Label.Value - item.Minimum;
                    newX = (int)(this.ViewInfo.PointsRect.X + val * scaleFactor
                        + TrackBarViewInfo.LabelDeltaX - (info.Bounds.Width + 1) / 2);
                }

                // If a label is wider than ContentRect, the second check wins and the label
                // overhangs on the left.
                if (newX < this.ViewInfo.ContentRect.X)
                    newX = this.ViewInfo.ContentRect.X;
                if (newX + info.Bounds.Width > this.ViewInfo.ContentRect.Right)
                    newX = this.ViewInfo.ContentRect.Right - info.Bounds.Width;

                // The along-track position is kept; CalcRectangle only adds the cross-track
                // coordinate. A mirror copy is made only for Both tick style.
                info.Bounds = CalcRectangle(newX, info, false);
                if (this.ViewInfo.Item.TickStyle == TickStyle.Both)
                    info.MirrorBounds = CalcRectangle(newX, info, true);
            }
            else {
                int newY = 0;
                if (item.Minimum != item.Maximum) {
                    int val = this.ViewInfo.IsRightToLeft ? item.Maximum - info.Label.Value : info.Label.Value - item.Minimum;
                    // Values grow upward: start from ClientRect.Bottom less PointsRect's X offset
                    // within the client, then subtract the scaled value, half the label height and
                    // twice ClientX.
                    int pointsRectX = this.ViewInfo.PointsRect.X - this.ViewInfo.ClientRect.X;
                    newY = this.ViewInfo.ClientRect.Bottom - pointsRectX;
                    newY = (int)(newY
                        - val * scaleFactor
                        - (info.Bounds.Height + 1) / 2)
                        - 2 * this.ViewInfo.TrackBarHelper.ClientX;
                }
                if (newY < this.ViewInfo.ContentRect.Y)
                    newY = this.ViewInfo.ContentRect.Y;
                if (newY + info.Bounds.Height > this.ViewInfo.ContentRect.Bottom)
                    newY = this.ViewInfo.ContentRect.Bottom - info.Bounds.Height;

                // For vertical the same position goes in as x, which CalcRectangle puts in the Y
                // slot.
                info.Bounds = CalcRectangle(newY, info, false);
                if (this.ViewInfo.Item.TickStyle == TickStyle.Both)
                    info.MirrorBounds = CalcRectangle(newY, info, true);
            }
        }

        public virtual Rectangle CalcRectangle(int x, TrackBarLabelInfo info, bool mirror) {
            // Gap from the track line's centre to PointsRect.Y plus DistanceFromTickToLabel.
            // PointsRect.Y 30, TrackLineRect.Y 20, height 4 ((1 + 4) / 2 = 2) and distance 5 give
            // 30 - 2 - 20 + 5 = 13.
            int deltaY = this.ViewInfo.PointsRect.Y - (1 + this.ViewInfo.TrackLineRect.Height) / 2 - this.ViewInfo.TrackLineRect.Y +
                this.ViewInfo.Item.DistanceFromTickToLabel;
            // TopLeft ends the label before labelsTop by its size plus deltaY; vertical swaps axes
            // so x becomes the Y coordinate.
            if (this.ViewInfo.TickStyle == TickStyle.TopLeft) {
                if (this.ViewInfo.Item.Orientation == Orientation.Horizontal)
                    return new Rectangle(new Point(x, this.labelsTop - info.Bounds.Height - deltaY), info.Bounds.Size);
                else
                    return new Rectangle(new Point(this.labelsTop - info.Bounds.Width - deltaY - TrackBarViewInfo.LabelDeltaY, x), info.Bounds.Size);
            }
            if (this.ViewInfo.TickStyle == TickStyle.BottomRight) {
                if (this.ViewInfo.Item.Orientation == Orientation.Horizontal)
                    return new Rectangle(new Point(x, this.labelsTop + deltaY - 3 * TrackBarViewInfo.LabelDeltaY), info.Bounds.Size);
                else
                    return new Rectangle(new Point(this.labelsTop + deltaY, x), info.Bounds.Size);

            }
            // Both places the normal copy after labelsTop as BottomRight does, and the mirror copy
            // from CalcTopMirror, with vertical labels also shifted by LabelDeltaX.
            if (this.ViewInfo.TickStyle == TickStyle.Both) {
                if (mirror) {
                    if (this.ViewInfo.Item.Orientation == Orientation.Horizontal)
                        return new Rectangle(new Point(x, CalcTopMirror(info.Bounds.Height) - deltaY + 4 * TrackBarViewInfo.LabelDeltaY), info.Bounds.Size);
                    else
                        return new Rectangle(new Point(CalcTopMirror(info.Bounds.Width) - deltaY + 3 * TrackBarViewInfo.LabelDeltaY, x + TrackBarViewInfo.LabelDeltaX), info.Bounds.Size);
                }
                else {
                    if (this.ViewInfo.Item.Orientation == Orientation.Horizontal)
                        return new Rectangle(new Point(x, this.labelsTop + deltaY - 3 * TrackBarViewInfo.LabelDeltaY), info.Bounds.Size);
                    else
                        return new Rectangle(new Point(this.labelsTop + deltaY, x + TrackBarViewInfo.LabelDeltaX), info.Bounds.Size);
                }
            }
            // The remaining tick style offsets from labelsTop by DistanceFromTickToLabel less
            // PointsRect.Height.
            if (this.ViewInfo.Item.Orientation == Orientation.Horizontal)
                return new Rectangle(new Point(x, this.labelsTop + this.ViewInfo.Item.DistanceFromTickToLabel - this.ViewInfo.PointsRect.Height), info.Bounds.Size);
            else
                return new Rectangle(new Point(this.labelsTop + this.ViewInfo.Item.DistanceFromTickToLabel - this.ViewInfo.PointsRect.Height + 3 * TrackBarViewInfo.LabelDeltaY, x), info.Bounds.Size);
        }

        /// <summary>
        /// Returns the start of a mirrored label of extent x. ownerSize is the preferred trackbar
        /// size plus two label bands, each LabelsMaxHeight + deltaY + LabelDeltaY. AutoSize or
        /// smaller content measures from ContentY plus ClientY; otherwise Center measures from
        /// ContentY, Bottom from the content end less ownerSize, and any other alignment returns a
        /// value with no ContentY offset.
        /// </summary>
        public virtual int CalcTopMirror(int x) {
            int TrackBarDim = TrackBarControlUnsafeNativeMethods.PreferredDimension;
            int deltaY = this.ViewInfo.PointsRect.Y - (1 + this.ViewInfo.TrackLineRect.Height) / 2 - this.ViewInfo.TrackLineRect.Y +
                this.ViewInfo.Item.DistanceFromTickToLabel;
            int labelsSize = 2 * (LabelsMaxHeight + deltaY + TrackBarViewInfo.LabelDeltaY);
            int ownerSize = TrackBarDim + labelsSize;
            int mirrorDelta;

            // ContentHeight 60, PointsRect.Bottom 35 and x 12 give 13.
            mirrorDelta = this.ViewInfo.TrackBarHelper.ContentHeight - this.ViewInfo.PointsRect.Bottom - x;
            if (this.ViewInfo.Item.AutoSize || this.ViewInfo.TrackBarHelper.ContentHeight < ownerSize)
                return this.ViewInfo.TrackBarHelper.ContentY + this.ViewInfo.TrackBarHelper.ClientY + mirrorDelta;
            if (this.ViewInfo.Item.Alignment == VertAlignment.Center)
                return this.ViewInfo.TrackBarHelper.ContentY + mirrorDelta;
            if (this.ViewInfo.Item.Alignment == VertAlignment.Bottom)
                return this.ViewInfo.TrackBarHelper.ContentHeight + this.ViewInfo.TrackBarHelper.ContentY - TrackBarDim - labelsSize + mirrorDelta;
            return ownerSize - this.ViewInfo.PointsRect.Bottom - x;
        }

        /// <summary>
        /// Skips hidden labels and those outside Minimum to Maximum, and returns 0 if none remain.
        /// It reads the current Bounds sizes, which Calculate(info) keeps when it moves labels.
        /// </summary>
        public virtual int CalcLabelsMaxHeight() {
            int maxHeight = 0;
            foreach (TrackBarLabelInfo info in this.ViewInfo.Labels) {
                if (info.Label.Value < this.ViewInfo.Item.Minimum || info.Label.Value > this.ViewInfo.Item.Maximum || !info.Label.Visible)
                    continue;
                var value = this.ViewInfo.Item.Orientation == Orientation.Horizontal ? info.Bounds.Height : info.Bounds.Width;
                maxHeight = Math.Max(maxHeight, value);
            }
            return maxHeight;
        }
    }
}
