/*
 * Draws one image on an overlay window, swaps in a hover image while the mouse is over it, and
 * runs a click action. Draw runs the standard drawing first. CalcRects then stores the image
 * bounds and the owner's current mouse position, and DrawCore paints whichever image GetImage
 * picks. Message handling uses those same two stored values: a left-button press counts as a click
 * only if the position recorded at the last paint lies inside the recorded bounds.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraSplashScreen {
    public class OverlayImagePainter : OverlayWindowPainterBase {
        const int WM_NCHITTEST = 0x0084;
        const int WM_LBUTTONDOWN = 0x0201;
        const int HTCLIENT = 1;

        Image image;
        Image hoverImage;
        Point mousePosition;
        Rectangle bounds;
        Action clickAction;

        public OverlayImagePainter(Image image)
            : this(image, null, null) {
        }
        /// <summary>
        /// Only image is required, and Guard rejects a null one. With no hover image the painter
        /// never swaps images. With no click action, a press inside the bounds is still reported as
        /// handled.
        /// </summary>
        public OverlayImagePainter(Image image, Image hoverImage = null, Action clickAction = null) {
            Guard.ArgumentNotNull(image, "image");
            this.image = image;
            this.hoverImage = hoverImage;
            this.clickAction = clickAction;
            bounds = Rectangle.Empty;
        }
        public Image Image {
            get { return image; }
            set {
                // Each setter returns early on an unchanged value, so the no-op OnPropertyChanged
                // hook fires only on real changes.
                if(Image == value)
                    return;
                image = value;
                OnPropertyChanged();
            }
        }
        public Image HoverImage {
            get { return hoverImage; }
            set {
                if(HoverImage == value)
                    return;
                hoverImage = value;
                OnPropertyChanged();
            }
        }
        public Action ClickAction {
            get { return clickAction; }
            set {
                if(ClickAction == value)
                    return;
                clickAction = value;
                OnPropertyChanged();
            }
        }
        public Rectangle Bounds { get { return bounds; } }
        protected internal Point MousePosition { get { return mousePosition; } }
        protected virtual void OnPropertyChanged() {
        }
        protected Image GetImage() {
            // Falls back to the normal image when no hover image is set or the last recorded mouse
            // position is outside the last computed bounds.
            if(hoverImage == null || !bounds.Contains(mousePosition))
                return image;
            return hoverImage;
        }
        protected override bool ProcessMessage(ref Message msg) {
            switch(msg.Msg) {
                case WM_NCHITTEST:
                    return OnWmNcHitTest(ref msg);
                case WM_LBUTTONDOWN:
                    return OnWmLButtonDown(ref msg);
                default:
                    return base.ProcessMessage(ref msg);
            }
        }
        protected virtual bool OnWmNcHitTest(ref Message msg) {
            // HTCLIENT reports the point as client area. Returning true marks the message handled,
            // which in a composite painter stops later painters from seeing it.
            msg.Result = new IntPtr(HTCLIENT);
            return true;
        }
        protected virtual bool OnWmLButtonDown(ref Message msg) {
            // Tests the position stored during the last paint, not the coordinates carried by the
            // message. Returning false leaves the press to other painters.
            if(Bounds.Contains(mousePosition)) {
                OnImageClick();
                return true;
            }
            return false;
        }
        protected virtual void OnImageClick() {
            if(clickAction != null)
                clickAction();
        }
        protected override void Draw(OverlayWindowCustomDrawContext context) {
            context.DefaultDraw();
            // Bounds and mouse position must be refreshed before DrawCore, because GetImage reads
            // both.
            CalcRects(context.DrawArgs);
            DrawCore(context);
            context.Handled = true;
        }

        protected virtual void DrawCore(OverlayWindowCustomDrawContext context) {
            context.DrawArgs.Cache.DrawImage(GetImage(), bounds);
        }
        protected virtual void CalcRects(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            bounds = CalcImageBounds(drawArgs);
            mousePosition = drawArgs.ViewInfo.Owner.GetMousePosition();
        }
        protected virtual Rectangle CalcImageBounds(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            // Keeps the image's own size. The Y value handed to WithY is half the image height,
            // for example 64 for a 128-pixel-tall image.
            return new Size(image.Width, image.Height).AlignWith(drawArgs.Bounds).WithY(image.Height / 2);
        }
    }
}
