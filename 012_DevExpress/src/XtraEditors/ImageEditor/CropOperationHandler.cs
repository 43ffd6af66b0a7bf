/*
 * Lets the user pick a crop region over an image shown in a client control. The user can drag edge
 * and corner handles, drag the whole region, nudge it with arrow keys, or set its size and
 * location from code. The region is held as fractions of the image (Left, Top, Width, Height in
 * 0..1). Each change is turned into a pixel CropRect over ImageRect, and that rect rebuilds the
 * DragArea handles used for hit testing, cursors and painting. Aspect rules from AspectRatioInfo
 * reshape the region through GetAspectDelta. GetResultOperation maps the same fractions onto the
 * full-size image.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Layout;
using DevExpress.XtraEditors.ImageEditor;
using DevExpress.XtraEditors.Registrator;
using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ImageEditor {
    public class CropOperationHandler : BaseUIOperationHandler {
        /// <summary>
        /// Handle captured on mouse down; while it is set, mouse moves resize the region through
        /// it. Cleared on mouse up.
        /// </summary>
        DragArea activeDragArea;
        /// <summary>
        /// Handles rebuilt from CropRect. Hit tests keep this order, so when several bands contain
        /// the pointer (a region only a few pixels wide or tall), the earlier one wins.
        /// </summary>
        List<DragArea> areas = new List<DragArea>();
        /// <summary>
        /// Pointer offset from CropRect's top-left, taken when a move starts inside the region;
        /// invalidPt means no move is in progress.
        /// </summary>
        Point moveOffset;
        readonly Point invalidPt = new Point(-1000, -1000);
        /// <summary>
        /// Per-axis tolerance of a little under one source pixel, in fraction units; SetWidth and
        /// SetHeight use it to tell whether an aspect correction actually moved an edge.
        /// </summary>
        PointF tolerance;


        /// <summary>
        /// Becomes true once a non-empty ImageRect is seen; until then aspect info is only cached,
        /// because the correction divides by ImageRect's size.
        /// </summary>
        bool initialized;
        AspectRatioInfo cachedAspectInfo;

        AspectRatioInfo aspectInfo;
        /// <summary>
        /// Stored mode; the RatioMode getter may report Square instead while Shift is held.
        /// </summary>
        AspectRatioMode ratioMode;


        /// <summary>
        /// The clamp keeps Left + Width within 1, so Left must already hold its final value when
        /// Width is set. Example: with Left 0.5, assigning 0.8 stores 0.5.
        /// </summary>
        float Width {
            set { fWidth = Math.Max(0, Math.Min(1 - Left, value)); }
            get { return fWidth; }
        }
        /// <summary>
        /// Same clamp as Width, against Top: Top + Height stays within 1.
        /// </summary>
        float Height {
            set { fHeight = Math.Max(0, Math.Min(1 - Top, value)); }
            get { return fHeight; }
        }
        /// <summary>
        /// Clamps only to [0,1] and does not shrink Width, so Left + Width can exceed 1 until Width
        /// is assigned again.
        /// </summary>
        float Left {
            set { fLeft = Math.Max(0, Math.Min(1, value)); }
            get { return fLeft; }
        }
        float Top {
            set { fTop = Math.Max(0, Math.Min(1, value)); }
            get { return fTop; }
        }
        /// <summary>
        /// Backing fields; writes go through the properties so the clamps apply.
        /// </summary>
        float fWidth;
        float fHeight;
        float fTop;
        float fLeft;

        /// <summary>
        /// Pixel rectangle in control coordinates derived from the fractions; the setter rebuilds
        /// the handles only when the value differs.
        /// </summary>
        Rectangle cropRect;

        /// <summary>
        /// Handles under the pointer from the last hit test; CheckActualDragArea narrows it while
        /// dragging.
        /// </summary>
        List<DragArea> availableDragAreas;

        /// <summary>
        /// Default region is the middle 60% on each axis. Left and Top are set first so the Width
        /// and Height clamps see the final origin. The initial mode is Manual.
        /// </summary>
        public CropOperationHandler()
            : base() {
            Left = 0.2f;
            Top = 0.2f;
            Height = 0.6f;
            Width = 0.6f;
            moveOffset = invalidPt;
            aspectInfo = new AspectRatioInfo(AspectRatioMode.Manual, "Manual");
        }

        /// <summary>
        /// Ctrl+A: sets the region to the whole image, then reapplies the aspect rule, which in
        /// non-manual modes can shrink it again. It then recomputes CropRect, notifies listeners
        /// and repaints.
        /// </summary>
        void SelectAll() {
            SetCropRegionToImageRatio(1);
            OnAspectInfoChanged();
            OnImageRectChanged();
            RaiseChanged();
            Client.Control.Invalidate();
        }

        /// <summary>
        /// Centres a region whose width and height are the same fraction of the image. Top and Left
        /// are zeroed first so the clamps allow the full ratio, then moved to centre it. Example:
        /// 0.5 gives Left = Top = 0.25 and Width = Height = 0.5. Input outside [0,1] is clamped.
        /// CropRect is not recomputed here.
        /// </summary>
        public void SetCropRegionToImageRatio(float cropRegionToImageRatio) {
            var ratio = Math.Max(0, Math.Min(1, cropRegionToImageRatio));
            var actualRatio = Math.Max(0, Math.Min(1, cropRegionToImageRatio));
            Top = 0;
            Left = 0;
            Width = ratio;
            Height = actualRatio;
            Top = (1 - Height) / 2;
            Left = (1 - Width) / 2;
        }

        /// <summary>
        /// Applies at once after initialization. Before that the value is cached for Initialize,
        /// and a later call overwrites an earlier cached one.
        /// </summary>
        public void SetAspectRatioInfo(AspectRatioInfo aspectInfo) {
            if(initialized)
                AspectInfo = aspectInfo;
            else
                cachedAspectInfo = aspectInfo;
        }

        /// <summary>
        /// Runs from OnImageRectChanged when the image rect first becomes non-empty. It applies any
        /// cached aspect info once a real ImageRect exists to scale by.
        /// </summary>
        void Initialize() {
            if(!initialized) {
                if(cachedAspectInfo != null) {
                    AspectInfo = cachedAspectInfo;
                    cachedAspectInfo = null;
                }
                initialized = true;
            }
        }

        /// <summary>
        /// The setter reshapes the region only when the mode or the ratio differs from before; with
        /// no previous info the old ratio counts as 0.
        /// </summary>
        AspectRatioInfo AspectInfo {
            get { return aspectInfo; }
            set {
                AspectRatioMode oldRatioMode = RatioMode;
                float oldAspectRatio = aspectInfo == null ? 0 : aspectInfo.AspectRatio;
                aspectInfo = value;
                RatioMode = aspectInfo.Mode;
                if(oldRatioMode != RatioMode || oldAspectRatio != AspectInfo.AspectRatio)
                    OnAspectInfoChanged();
            }
        }

        /// <summary>
        /// While the stored mode is Manual and Shift is the only modifier held, reports Square, so
        /// holding Shift constrains the region to a square. Other modes are returned as stored.
        /// </summary>
        public AspectRatioMode RatioMode {
            get {
                if(ratioMode == AspectRatioMode.Manual && Control.ModifierKeys == Keys.Shift)
                    return AspectRatioMode.Square;
                return ratioMode;
            }
            protected set {
                ratioMode = value;
            }
        }

        /// <summary>
        /// Fits the region to the current aspect rule around its centre, shrinking the longer side.
        /// Example in Square mode with a 100x50 px region: baseOnHeight is true and aspectDelta is
        /// (-50, 50). Only the second block runs, Width loses 50 px and Left moves by half of that,
        /// giving a centred 50x50. A 50x100 region instead loses 50 px of height in the first
        /// block.
        /// </summary>
        void OnAspectInfoChanged() {
            if(RatioMode != AspectRatioMode.Manual) {
                Size aspectDelta = GetAspectDelta(GetCropRect());
                bool baseOnWidth = CropRect.Width < CropRect.Height;
                bool baseOnHeight = !baseOnWidth;
                if((baseOnWidth && aspectDelta.Height <= 0) || (baseOnHeight && aspectDelta.Width > 0)) {
                    var oldHeight = Height;
                    Height += (float)aspectDelta.Height / ImageRect.Height;
                    Top += (oldHeight - Height) / 2;
                }
                if((baseOnHeight && aspectDelta.Width <= 0) || (baseOnWidth && aspectDelta.Height > 0)) {
                    var oldWidth = Width;
                    Width += (float)aspectDelta.Width / ImageRect.Width;
                    Left += (oldWidth - Width) / 2;
                }
                // Recomputes CropRect so the handles follow the new fractions. Listeners are
                // notified and the control repainted even in Manual mode.
                OnImageRectChanged();
            }
            RaiseChanged();
            Client.Control.Invalidate();
        }
        /// <summary>
        /// Called when the displayed image rect changes and after each edit. It rebuilds the pixel
        /// rect, refreshes the tolerance and triggers the one-time initialization.
        /// </summary>
        public override void OnImageRectChanged() {
            CropRect = GetCropRect();
            tolerance = CalcRoundingTolerance();
            if(!initialized && !ImageRect.IsEmpty)
                Initialize();
        }
        /// <summary>
        /// Tolerance is 1 / (size + 1) per axis. Example: a 400 px wide image gives 1/401, about
        /// 0.0025. With no image, float.Epsilon makes FloatEquals hold only for almost identical
        /// values.
        /// </summary>
        PointF CalcRoundingTolerance() {
            Size imageSize = Client == null ? Size.Empty : Client.ImageSize;
            if(imageSize.IsEmpty)
                return new PointF(float.Epsilon, float.Epsilon);
            var tolerance1 = 1f / (imageSize.Width + 1);
            var tolerance2 = 1f / (imageSize.Height + 1);
            return new PointF(tolerance1, tolerance2);
        }
        /// <summary>
        /// Strict comparison, so a difference exactly equal to the tolerance counts as unequal.
        /// </summary>
        bool FloatEquals(float a, float b, float tolerance) {
            return Math.Abs(a - b) < tolerance;
        }
        Rectangle CropRect {
            get { return cropRect; }
            set {
                if(cropRect == value) return;
                cropRect = value;
                OnCropRectChanged();
            }
        }
        void OnCropRectChanged() {
            UpdateResizeAreas(CropRect);
        }
        /// <summary>
        /// Builds four side handles, then four corners; this order is the hit-test priority.
        /// </summary>
        void UpdateResizeAreas(Rectangle rect) {
            areas.Clear();
            areas.Add(new DragAreaTop(rect));
            areas.Add(new DragAreaBottom(rect));
            areas.Add(new DragAreaLeft(rect));
            areas.Add(new DragAreaRight(rect));

            areas.Add(new DragAreaLeftTop(rect));
            areas.Add(new DragAreaRightBottom(rect));
            areas.Add(new DragAreaLeftBottom(rect));
            areas.Add(new DragAreaRightTop(rect));
        }
        /// <summary>
        /// Created on first use and reused, so hit tests refill one list.
        /// </summary>
        List<DragArea> AvailableDragAreas {
            get {
                if(availableDragAreas == null)
                    availableDragAreas = new List<DragArea>();
                return availableDragAreas;
            }
        }
        /// <summary>
        /// Can yield several handles when bands overlap; the list keeps the order of areas.
        /// </summary>
        void UpdateAvailableDragAreas(Point pt) {
            AvailableDragAreas.Clear();
            foreach(var area in areas)
                if(area.DragBounds.Contains(pt))
                    AvailableDragAreas.Add(area);
        }

        /// <summary>
        /// Hover feedback: a handle's cursor, else SizeAll inside the region. Returns whether the
        /// pointer is over either, so the caller can mark the event handled.
        /// </summary>
        bool UpdateCursor(MouseEventArgs e) {
            UpdateAvailableDragAreas(e.Location);
            var area = AvailableDragAreas.FirstOrDefault();
            if(area != null) {
                Cursor.Current = area.GetCursor();
                return true;
            }
            if(CropRect.Contains(e.Location)) {
                Cursor.Current = Cursors.SizeAll;
                return true;
            }
            return false;
        }

        Rectangle GetCropRect() {
            return GetCropRect(ImageRect);
        }

        /// <summary>
        /// Turns the fractions into pixels within imgRect. A fraction of 1 or more uses the full
        /// size exactly, avoiding float rounding. Example: imgRect (10,20,200,100) with 0.2, 0.2,
        /// 0.6, 0.6 gives (40,20,120,60), offset to (50,40,120,60).
        /// </summary>
        Rectangle GetCropRect(Rectangle imgRect) {
            float x = (float)Left * imgRect.Width;
            float y = (float)Top * imgRect.Height;
            float width = Width < 1 ? (float)Width * imgRect.Width : imgRect.Width;
            float height = Height < 1 ? (float)Height * imgRect.Height : imgRect.Height;
            var rect = new RectangleF(x, y, width, height);
            Rectangle cropRect = Rectangle.Round(rect);
            cropRect.Offset(imgRect.Location);
            return cropRect;
        }

        /// <summary>
        /// Region in source-image pixels with origin (0,0), independent of how the image is scaled
        /// on screen; empty when there is no client.
        /// </summary>
        public Rectangle GetActualCropRect() {
            if(Client == null)
                return Rectangle.Empty;
            return GetCropRect(new Rectangle(Point.Empty, Client.ImageSize));
        }

        /// <summary>
        /// Returns null when there is no client or the region covers the whole image, meaning there
        /// is nothing to crop.
        /// </summary>
        public override BaseGraphicOperation GetResultOperation() {
            if(Client == null) return null;
            var cropRect = GetCropRect(new Rectangle(Point.Empty, Client.ImageSize));
            if(cropRect.Location == Point.Empty && cropRect.Size == Client.ImageSize)
                return null;
            return new CropOperation(cropRect);
        }

        /// <summary>
        /// A handle hit starts a resize; otherwise a press inside the region starts a move and
        /// stores the pointer offset. The event is marked handled only in these two cases.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e) {
            var args = DXMouseEventArgs.GetMouseArgs(e);
            UpdateAvailableDragAreas(e.Location);
            var area = AvailableDragAreas.FirstOrDefault();
            if(area != null) {
                activeDragArea = area;
                activeDragArea.DragStartPoint = e.Location;
                args.Handled = true;
            }
            else {
                if(CropRect.Contains(e.Location)) {
                    Cursor.Current = Cursors.SizeAll;
                    moveOffset = new Point(e.X - CropRect.X, e.Y - CropRect.Y);
                    args.Handled = true;
                }
            }
        }
        /// <summary>
        /// Ends both a resize and a move, then repaints to drop hover-state visuals.
        /// </summary>
        protected override void OnMouseUp(MouseEventArgs e) {
            moveOffset = invalidPt;
            activeDragArea = null;
            if(Client != null)
                Client.Control.Invalidate();
        }

        /// <summary>
        /// Marks arrow keys as input keys so OnKeyDown receives them instead of focus navigation
        /// taking them.
        /// </summary>
        protected override void PreviewKeyDown(PreviewKeyDownEventArgs e) {
            switch(e.KeyCode) {
                case Keys.Up:
                case Keys.Down:
                case Keys.Left:
                case Keys.Right:
                    e.IsInputKey = true;
                    break;
            }
        }

        /// <summary>
        /// Arrows nudge the region by one display pixel; SetLocation keeps it inside the image.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e) {
            if(e.KeyData == (Keys.Control | Keys.A)) {
                SelectAll();
                return;
            }
            switch(e.KeyCode) {
                case Keys.Up:
                    SetLocation(CropRect.X, CropRect.Y - 1);
                    break;
                case Keys.Down:
                    SetLocation(CropRect.X, CropRect.Y + 1);
                    break;
                case Keys.Left:
                    SetLocation(CropRect.X - 1, CropRect.Y);
                    break;
                case Keys.Right:
                    SetLocation(CropRect.X + 1, CropRect.Y);
                    break;
            }
        }
        /// <summary>
        /// Pixels to add to width and height so each side matches the target ratio given the other
        /// side: deltaW is the width the current height calls for minus the width, and deltaH
        /// likewise. Square example: 120x80 gives (-40, 40). Fixed example with ratio 1.5 and
        /// 120x100: (30, -20). Original uses the source image's width over height. The int casts
        /// truncate toward zero. Manual mode without Shift yields Size.Empty.
        /// </summary>
        Size GetAspectDelta(Rectangle inputRect) {
            if(Control.ModifierKeys == Keys.Shift && RatioMode == AspectRatioMode.Manual || RatioMode == AspectRatioMode.Square) {
                return new Size(inputRect.Height - inputRect.Width, inputRect.Width - inputRect.Height);
            }
            if(RatioMode == AspectRatioMode.Original) {
                float ratio = (float)Client.ImageSize.Width / Client.ImageSize.Height;
                var deltaW = (int)(inputRect.Height * ratio - inputRect.Width);
                var deltaH = (int)(inputRect.Width / ratio - inputRect.Height);
                return new Size(deltaW, deltaH);
            }
            if(RatioMode == AspectRatioMode.Fixed) {
                var ratio = AspectInfo.AspectRatio;
                int deltaW = (int)(inputRect.Height * ratio - inputRect.Width);
                int deltaH = (int)(inputRect.Width / ratio - inputRect.Height);
                return new Size(deltaW, deltaH);
            }
            return Size.Empty;
        }
        /// <summary>
        /// Takes a width in source-image pixels and converts it to a fraction. Left stays put and
        /// the right edge moves; in non-manual modes the height is corrected around both edges.
        /// Requires a client.
        /// </summary>
        public void SetWidth(int w) {
            var newVal = (float)w / (float)Client.ImageSize.Width;
            SetWidth(newVal, Alignment.Bottom);
            OnImageRectChanged();
            RaiseChanged();
            Client.Control.Invalidate();
        }
        /// <summary>
        /// Height counterpart of SetWidth(int): Top stays put and the bottom edge moves.
        /// </summary>
        public void SetHeight(int h) {
            var newVal = (float)h / (float)Client.ImageSize.Height;
            SetHeight(newVal, Alignment.Bottom);
            OnImageRectChanged();
            RaiseChanged();
            Client.Control.Invalidate();
        }
        /// <summary>
        /// x and y are control coordinates. They are made image-relative, clamped so a rect of the
        /// current pixel size stays inside the image, and stored as fractions. Example: ImageRect
        /// (10,10,200,100), a 50x40 region and a request of (250,5) become (240,-5), then left 150
        /// and top 0, so Left 0.75 and Top 0.
        /// </summary>
        public void SetLocation(int x, int y) {
            Rectangle rect = new Rectangle(x, y, CropRect.Width, CropRect.Height);
            rect.Offset(-ImageRect.X, -ImageRect.Y);
            int left = Math.Max(ImageRect.Left - ImageRect.X, rect.Left);
            left = Math.Min(left, ImageRect.Right - ImageRect.X - rect.Width);
            int top = Math.Max(ImageRect.Top - ImageRect.Y, rect.Top);
            top = Math.Min(top, ImageRect.Bottom - ImageRect.Y - rect.Height);
            Left = (float)left / (float)ImageRect.Width;
            Top = (float)top / (float)ImageRect.Height;
            CropRect = GetCropRect();
            RaiseChanged();
            Client.Control.Invalidate();
        }
        /// <summary>
        /// Top alignment moves the left edge to newValue while the right edge stays; Bottom
        /// alignment sets the width with Left fixed. In a non-manual mode the height is then
        /// corrected. The change is split across top and bottom when both flags are set; it goes
        /// all to the top edge when only affectTop is set, and all to the bottom when only
        /// affectBottom is set.
        /// </summary>
        void SetWidth(float newValue, Alignment alignment, bool affectTop = true, bool affectBottom = true) {
            if(alignment == Alignment.Top) {
                var curLeft = Left;
                var curWidth = Width;
                var curRight = Math.Min(1, Left + Width);
                Left = newValue;
                Width = curRight - Left;
                // The left edge passed the right one and Width clamped to 0; Left becomes curLeft
                // + curWidth, collapsing the region onto the old right edge.
                if(Width <= 0) {
                    float offset = curWidth - Width;
                    Left = curLeft + offset;
                }
            }
            else if(alignment == Alignment.Bottom) {
                Width = newValue;
            }
            // Both flags false is the recursive call below: only the width step runs, which ends
            // the recursion.
            if(!affectTop && affectTop == affectBottom) return;
            if(RatioMode != AspectRatioMode.Manual) {
                int delta = GetAspectDelta(GetCropRect()).Height;
                var oldHeight = Height;
                var top = Top;
                var buttom = Top + Height;
                float ratio = (float)delta / ImageRect.Height;
                if(affectTop) {
                    Top -= (ratio / 2);
                    if(!affectBottom)
                        Top -= (ratio / 2);
                }
                Height += ratio;
                float buttomRatio = Top + Height;
                // If the edge that should have moved stayed within about a pixel, for example
                // because a clamp at 0 or 1 stopped it, the height change is undone. The width is
                // corrected from the height instead.
                if((affectTop && FloatEquals(Top, top, tolerance.Y)) || (affectBottom && FloatEquals(buttomRatio, buttom, tolerance.Y))) {
                    Top = top;
                    Height = oldHeight;
                    delta = GetAspectDelta(GetCropRect()).Width;
                    if(delta != 0) {
                        float deltaX = (float)delta / ImageRect.Width;
                        var val = Left;
                        // With Top alignment the new left shifts by deltaX so the right edge
                        // stays; with Bottom alignment the width grows by deltaX.
                        if(alignment == Alignment.Top)
                            val = Left - deltaX;
                        else if(alignment == Alignment.Bottom)
                            val = Width + deltaX;
                        SetWidth(val, alignment, false, false);
                    }
                }
            }
        }
        /// <summary>
        /// Mirrors SetWidth on the other axis. Top alignment moves the top edge and keeps the
        /// bottom fixed by adding the shift to Height. The correction adjusts the width across the
        /// left and right edges as the flags allow.
        /// </summary>
        void SetHeight(float newValue, Alignment alignment, bool affectLeft = true, bool affectRight = true) {
            if(alignment == Alignment.Top) {
                var curTop = Top;
                var curHeight = Height;
                Top = newValue;
                Height += curTop - Top;
                // Top passed the bottom edge; the region collapses onto the old bottom.
                if(Height <= 0) {
                    float offset = curHeight - Height;
                    Top = curTop + offset;
                }
            }
            else if(alignment == Alignment.Bottom) {
                Height = newValue;
            }
            // Both flags false: recursive call, height step only.
            if(!affectLeft && affectLeft == affectRight) return;
            if(RatioMode != AspectRatioMode.Manual) {
                int delta = GetAspectDelta(GetCropRect()).Width;
                var left = Left;
                var oldWidth = Width;
                var right = Left + Width;
                float ratio = (float)delta / ImageRect.Width;
                if(affectLeft) {
                    Left -= (ratio / 2);
                    if(!affectRight)
                        Left -= (ratio / 2);
                }
                Width += ratio;
                float ritghtRatio = Left + Width;
                // The edge that should have moved stayed within tolerance, so the width change is
                // undone and the height is corrected from the width.
                if((affectLeft && FloatEquals(Left, left, tolerance.X)) || (affectRight && FloatEquals(ritghtRatio, right, tolerance.X))) {
                    Left = left;
                    Width = oldWidth;
                    delta = GetAspectDelta(GetCropRect()).Height;
                    if(delta != 0) {
                        float deltaY = (float)delta / ImageRect.Height;
                        var val = Top;
                        if(alignment == Alignment.Top)
                            val = Top - deltaY;
                        else if(alignment == Alignment.Bottom)
                            val = Height + deltaY;
                        SetHeight(val, alignment, false, false);
                    }
                }
            }
        }
        /// <summary>
        /// When several handles overlap at the pointer, picks one by the direction of motion from
        /// the drag start. Moving left keeps handles that move a left edge, moving down keeps those
        /// that do not move the top, and so on. The list is refilled only by mouse down or hover,
        /// so filtering accumulates during a drag. If nothing remains, the current handle stays.
        /// </summary>
        void CheckActualDragArea(Point pt) {
            if(AvailableDragAreas.Count <= 1)
                return;
            var currentArea = activeDragArea;
            Point startPoint = currentArea.DragStartPoint;
            bool moveLeft = pt.X < startPoint.X;
            bool moveRight = pt.X > startPoint.X;
            bool moveUp = pt.Y < startPoint.Y;
            bool moveDown = pt.Y > startPoint.Y;
            if(moveLeft)
                AvailableDragAreas.RemoveAll(area => !area.Left);
            if(moveRight)
                AvailableDragAreas.RemoveAll(area => area.Left);
            if(moveUp)
                AvailableDragAreas.RemoveAll(area => !area.Top);
            if(moveDown)
                AvailableDragAreas.RemoveAll(area => area.Top);
            var newArea = AvailableDragAreas.FirstOrDefault();
            if(object.Equals(newArea, currentArea))
                return;
            if(newArea != null) {
                activeDragArea = newArea;
                activeDragArea.DragStartPoint = currentArea.DragStartPoint;
            }
        }
        /// <summary>
        /// Hover only updates the cursor. During a resize the pointer becomes an image-relative
        /// fraction for the dragged edge. The delta is measured from the drag start, and side
        /// handles zero the axis they cannot move. A move in progress is handled last through
        /// SetLocation.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e) {
            var args = DXMouseEventArgs.GetMouseArgs(e);
            if(e.Button == MouseButtons.None && UpdateCursor(e))
                args.Handled = true;
            if(activeDragArea != null) {
                if((e.Button & MouseButtons.Left) != 0)
                    CheckActualDragArea(e.Location);
                Cursor.Current = activeDragArea.GetCursor();
                Point pt = e.Location;
                pt.Offset(-ImageRect.X, -ImageRect.Y);
                Point delta = activeDragArea.GetDelta(e.Location);
                if(delta.IsEmpty)
                    return;
                bool top = true, buttom = true, left = true, right = true;
                // A corner lets the aspect correction move only its own two edges, so the opposite
                // corner stays anchored. In non-manual modes the horizontal motion is dropped and
                // the width follows the height through the correction.
                if(activeDragArea.Corner) {
                    buttom = !activeDragArea.Top;
                    right = !activeDragArea.Left;
                    top = activeDragArea.Top;
                    left = activeDragArea.Left;
                    if(RatioMode != AspectRatioMode.Manual)
                        delta.X = 0;
                }
                if(delta.X != 0) {
                    // A left handle places Left at the pointer; a right handle sets Width to the
                    // pointer fraction minus Left.
                    float newWidth = (float)pt.X / ImageRect.Width;
                    if(activeDragArea.Left)
                        SetWidth(newWidth, Alignment.Top, top, buttom);
                    else {
                        newWidth -= Left;
                        SetWidth(newWidth, Alignment.Bottom, top, buttom);
                    }
                }
                if(delta.Y != 0) {
                    float newHeight = (float)pt.Y / ImageRect.Height;
                    if(activeDragArea.Top)
                        SetHeight(newHeight, Alignment.Top, left, right);
                    else {
                        newHeight -= Top;
                        SetHeight(newHeight, Alignment.Bottom, left, right);
                    }
                }
                OnImageRectChanged();
                RaiseChanged();
                Client.Control.Invalidate();
                args.Handled = true;
            }
            // Keeps the pointer at the same offset inside the region as when the move began.
            if(moveOffset != invalidPt) {
                int x = e.Location.X - moveOffset.X;
                int y = e.Location.Y - moveOffset.Y;
                SetLocation(x, y);
            }
        }
        /// <summary>
        /// Dims the image outside the region with four bands of black at alpha 150. Top and bottom
        /// bands span the image width; left and right span only the crop height, so no area is
        /// darkened twice. White handle marks are drawn afterwards. The clip is restored in finally
        /// even if drawing throws.
        /// </summary>
        protected override void OnPaint(DevExpress.XtraGrid.PaintExEventArgs e) {
            var cropRect = CropRect;
            var imgRect = ImageRect;
            var state = e.Cache.ClipInfo.SaveAndSetClip(Client.ClientRectangle);

            try {
                using(var fillBrush = new SolidBrush(Color.FromArgb(150, Color.Black))) {
                    var topRect = new Rectangle(imgRect.X, imgRect.Y, imgRect.Width, cropRect.Y - imgRect.Y);
                    var bottomRect = new Rectangle(imgRect.X, cropRect.Bottom, imgRect.Width, imgRect.Bottom - cropRect.Bottom);
                    var leftRect = new Rectangle(imgRect.X, cropRect.Y, cropRect.X - imgRect.X, cropRect.Height);
                    var rightRect = new Rectangle(cropRect.Right, cropRect.Y, imgRect.Right - cropRect.Right, cropRect.Height);
                    e.Cache.FillRectangle(fillBrush, topRect);
                    e.Cache.FillRectangle(fillBrush, bottomRect);
                    e.Cache.FillRectangle(fillBrush, leftRect);
                    e.Cache.FillRectangle(fillBrush, rightRect);
                }
                using(var brush = new SolidBrush(Color.White)) {
                    foreach(var area in areas)
                        area.Draw(e, brush);
                }
            }
            finally {
                e.Cache.ClipInfo.RestoreClip(state);
                state.Dispose();
            }
        }
    }
    /// <summary>
    /// Handle for one side or corner of a target rect. DragBounds is a band dragAreaWidth pixels
    /// thick, centred on the segment from GetPt1 to GetPt2. Top and Left tell which edges the
    /// handle moves, and Corner marks corner handles. Bounds are computed in the constructor, so a
    /// changed rect needs new handles.
    /// </summary>
    abstract class DragArea {
        protected const int dragAreaWidth = 6;
        protected int dragAreaHalf;
        protected const int paintLength = 10;
        protected const int paintWidth = 2;

        public DragArea(Rectangle targetRect) {
            TargetRect = targetRect;
            this.dragAreaHalf = dragAreaWidth / 2;
            UpdateDragBounds();
        }
        public abstract void UpdateDragBounds();
        /// <summary>
        /// Set on mouse down and carried over when CheckActualDragArea switches handles.
        /// </summary>
        public Point DragStartPoint { get; set; }
        public Rectangle TargetRect { get; private set; }
        public Rectangle DragBounds { get; protected set; }
        protected virtual Point GetPt1() { return Point.Empty; }
        protected virtual Point GetPt2() { return Point.Empty; }
        /// <summary>
        /// Offset of the pointer from DragStartPoint; side handles override one axis to 0.
        /// </summary>
        public Point GetDelta(Point currentPt) {
            int deltaX = GetDeltaX(currentPt.X);
            int deltaY = GetDeltaY(currentPt.Y);
            return new Point(deltaX, deltaY);
        }
        protected virtual int GetDeltaX(int inputX) {
            return inputX - DragStartPoint.X;
        }
        protected virtual int GetDeltaY(int inputY) {
            return inputY - DragStartPoint.Y;
        }
        public abstract Cursor GetCursor();
        public virtual bool Top { get { return false; } }
        public virtual bool Left { get { return false; } }
        public virtual bool Corner { get { return false; } }
        /// <summary>
        /// Paints the handle's white marks just outside the target rect's edge.
        /// </summary>
        public abstract void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush);
    }
    /// <summary>
    /// Band spans pt1 to pt2 in x and dragAreaWidth around their y. Example: a top handle on
    /// (50,40,120,60) has pt1 (53,40) and pt2 (167,40), giving bounds (53,37,114,6).
    /// </summary>
    abstract class DragAreaHorizontal : DragArea {
        public DragAreaHorizontal(Rectangle targetRect)
            : base(targetRect) {
        }
        public override Cursor GetCursor() {
            return Cursors.SizeNS;
        }
        public override void UpdateDragBounds() {
            var pt1 = GetPt1();
            var pt2 = GetPt2();
            int locX = pt1.X;
            int locY = pt1.Y - dragAreaHalf;
            int width = pt2.X - pt1.X;
            int height = pt2.Y - pt1.Y + dragAreaWidth;
            DragBounds = new Rectangle(locX, locY, width, height);
        }
    }
    /// <summary>
    /// Band spans pt1 to pt2 in y and dragAreaWidth around their x.
    /// </summary>
    abstract class DragAreaVertical : DragArea {
        public DragAreaVertical(Rectangle targetRect)
            : base(targetRect) {
        }
        public override Cursor GetCursor() {
            return Cursors.SizeWE;
        }
        public override void UpdateDragBounds() {
            var pt1 = GetPt1();
            var pt2 = GetPt2();
            int locX = pt1.X - dragAreaHalf;
            int locY = pt1.Y;
            int width = pt2.X - pt1.X + dragAreaWidth;
            int height = pt2.Y - pt1.Y;
            DragBounds = new Rectangle(locX, locY, width, height);
        }
    }
    /// <summary>
    /// Inset by half a handle at each end, so the corner squares do not overlap this band. Moves
    /// the top edge only, and draws a 10x2 bar centred above the edge.
    /// </summary>
    class DragAreaTop : DragAreaHorizontal {
        public DragAreaTop(Rectangle targetRect) : base(targetRect) { }
        protected override Point GetPt1() {
            return new Point(TargetRect.Left + dragAreaHalf, TargetRect.Top);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Right - dragAreaHalf, TargetRect.Top);
        }
        protected override int GetDeltaX(int inputX) {
            return 0;
        }
        public override bool Top { get { return true; } }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x = TargetRect.Left + TargetRect.Width / 2 - paintLength / 2;
            var y = TargetRect.Y - paintWidth;
            e.Cache.FillRectangle(brush, new Rectangle(x, y, paintLength, paintWidth));
        }
    }
    /// <summary>
    /// Moves the bottom edge only, and draws the bar just below it.
    /// </summary>
    class DragAreaBottom : DragAreaHorizontal {
        public DragAreaBottom(Rectangle targetRect) : base(targetRect) { }
        protected override Point GetPt1() {
            return new Point(TargetRect.Left + dragAreaHalf, TargetRect.Bottom);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Right - dragAreaHalf, TargetRect.Bottom);
        }
        protected override int GetDeltaX(int inputX) {
            return 0;
        }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x = TargetRect.Left + TargetRect.Width / 2 - paintLength / 2;
            var y = TargetRect.Bottom;
            e.Cache.FillRectangle(brush, new Rectangle(x, y, paintLength, paintWidth));
        }
    }
    /// <summary>
    /// Moves the left edge only, and draws a 2x10 bar centred left of the edge.
    /// </summary>
    class DragAreaLeft : DragAreaVertical {
        public DragAreaLeft(Rectangle targetRect) : base(targetRect) { }
        protected override Point GetPt1() {
            return new Point(TargetRect.Left, TargetRect.Top + dragAreaHalf);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Left, TargetRect.Bottom - dragAreaHalf);
        }
        protected override int GetDeltaY(int inputY) {
            return 0;
        }
        public override bool Left { get { return true; } }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x = TargetRect.Left - paintWidth;
            var y = TargetRect.Top + TargetRect.Height / 2 - paintLength / 2;
            e.Cache.FillRectangle(brush, new Rectangle(x, y, paintWidth, paintLength));
        }
    }
    /// <summary>
    /// Moves the right edge only, and draws the bar just right of it.
    /// </summary>
    class DragAreaRight : DragAreaVertical {
        public DragAreaRight(Rectangle targetRect) : base(targetRect) { }

        protected override Point GetPt1() {
            return new Point(TargetRect.Right, TargetRect.Top + dragAreaHalf);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Right, TargetRect.Bottom - dragAreaHalf);
        }
        protected override int GetDeltaY(int inputY) {
            return 0;
        }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x = TargetRect.Right;
            var y = TargetRect.Top + TargetRect.Height / 2 - paintLength / 2;
            e.Cache.FillRectangle(brush, new Rectangle(x, y, paintWidth, paintLength));
        }
    }
    /// <summary>
    /// With pt1 and pt2 straddling the corner, the horizontal band becomes a 6x6 square centred on
    /// the top-left corner. It draws an L of two bars.
    /// </summary>
    class DragAreaLeftTop : DragAreaHorizontal {
        public DragAreaLeftTop(Rectangle targetRect) : base(targetRect) { }
        protected override Point GetPt1() {
            return new Point(TargetRect.Left - dragAreaHalf, TargetRect.Top);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Left + dragAreaHalf, TargetRect.Top);
        }
        public override Cursor GetCursor() {
            return Cursors.SizeNWSE;
        }
        public override bool Top { get { return true; } }
        public override bool Left { get { return true; } }
        public override bool Corner { get { return true; } }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x1 = TargetRect.Left - paintWidth;
            var y1 = TargetRect.Y - paintWidth;
            e.Cache.FillRectangle(brush, new Rectangle(x1, y1, paintLength, paintWidth));
            e.Cache.FillRectangle(brush, new Rectangle(x1, y1, paintWidth, paintLength));
        }
    }

    /// <summary>
    /// A 6x6 square centred on the bottom-left corner. Its L has a vertical bar ending at the
    /// bottom edge and a horizontal bar below it.
    /// </summary>
    class DragAreaLeftBottom : DragAreaHorizontal {
        public DragAreaLeftBottom(Rectangle targetRect) : base(targetRect) { }
        protected override Point GetPt1() {
            return new Point(TargetRect.Left - dragAreaHalf, TargetRect.Bottom);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Left + dragAreaHalf, TargetRect.Bottom);
        }
        public override Cursor GetCursor() {
            return Cursors.SizeNESW;
        }
        public override bool Left { get { return true; } }
        public override bool Corner { get { return true; } }
        public override void Draw(DevExpress.XtraGrid.PaintExEventArgs e, SolidBrush brush) {
            var x1 = TargetRect.Left - paintWidth;
            var y1 = TargetRect.Bottom - paintLength + paintWidth;
            var x2 = x1;
            var y2 = TargetRect.Bottom;
            e.Cache.FillRectangle(brush, new Rectangle(x1, y1, paintWidth, paintLength));
            e.Cache.FillRectangle(brush, new Rectangle(x2, y2, paintLength, paintWidth));
        }
    }
}
