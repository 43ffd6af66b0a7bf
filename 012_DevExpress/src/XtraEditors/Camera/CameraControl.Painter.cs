/*
 * Paints the camera control. It clears the background, then draws either the current video frame
 * or an info string, and finally draws the context buttons on top. Frame drawing goes through
 * custom-draw arguments, so a subscriber can alter or replace it. The frame is drawn with the GDI+
 * image methods, or, when the DirectX painter allows cached resources, it is uploaded into the
 * device's DirectX image and drawn from there. A non-zero view angle rotates the frame about its
 * center.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXPaint;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Camera {
    public class CameraControlPainter : BaseControlPainter {
        protected CameraControlViewInfo GetViewInfo(ControlGraphicsInfoArgs info) {
            if(info == null)
                return null;
            return info.ViewInfo as CameraControlViewInfo;
        }
        /// <summary>
        /// The background is cleared before the base drawing, so that areas not covered by the
        /// frame show the owner's back color.
        /// </summary>
        public override void Draw(ControlGraphicsInfoArgs info) {
            CameraControlViewInfo vInfo = GetViewInfo(info);
            info.Paint.Clear(info.Graphics, vInfo.OwnerControl.BackColor);
            base.Draw(info);
        }
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            CameraControlViewInfo vInfo = GetViewInfo(info);
            // Streaming wins when the view info allows it; otherwise the info string is shown in
            // the client area. The context buttons are drawn in both cases and are drawn last, so
            // they sit above the frame.
            if(vInfo.CanDrawStreaming) {
                DrawStreaming(info, vInfo);
            }
            else {
                DrawInfoString(info, vInfo);
            }
            DrawContextButtons(info, vInfo);
        }
        void DrawInfoString(ControlGraphicsInfoArgs info, CameraControlViewInfo vInfo) {
            vInfo.PaintAppearance.DrawString(info.Cache, vInfo.InfoString, vInfo.ClientRect, vInfo.InfoStringStringFormat);
        }
        void DrawContextButtons(ControlGraphicsInfoArgs info, CameraControlViewInfo vInfo) {
            if(((ISupportContextItems)vInfo).ContextItems != null) {
                new ContextItemCollectionPainter().Draw(
                    new ContextItemCollectionInfoArgs(vInfo.ContextButtonsViewInfo, info, vInfo.ClientRect));
            }
        }
        /// <summary>
        /// The default drawing is registered first, then the view info raises the custom-draw
        /// event, and then DefaultDraw is called. The registered delegate reads CurrentFrame and
        /// FrameBounds from the arguments, so it draws whatever values a handler left there.
        /// </summary>
        protected virtual void DrawStreaming(ControlGraphicsInfoArgs info, CameraControlViewInfo vInfo) {
            CustomDrawFrameEventArgs args = new CustomDrawFrameEventArgs(info.Cache, vInfo);
            args.SetDefaultDraw(ea => DrawCurrentFrame(info, vInfo, (CustomDrawFrameEventArgs)ea));
            vInfo.CustomDrawFrame(args);
            args.DefaultDraw();
        }
        protected virtual void DrawCurrentFrame(ControlGraphicsInfoArgs info, CameraControlViewInfo vInfo, CustomDrawFrameEventArgs e) {
            if(vInfo != null && e.CurrentFrame != null) {
                bool needResetTransform = false;
                // The three transforms are prepended, so points are shifted to the origin,
                // rotated, then shifted back, which gives a rotation about the frame center. For
                // example, bounds (10, 20, 200, 100) have their center at (110, 70).
                if(vInfo.Angle != 0) {
                    var rect = e.FrameBounds;
                    float cx = rect.Width / 2f + rect.X;
                    float cy = rect.Height / 2f + rect.Y;
                    info.Paint.TranslateTransform(info.Graphics, cx, cy, MatrixOrder.Prepend);
                    info.Paint.RotateTransform(info.Graphics, vInfo.Angle, MatrixOrder.Prepend);
                    info.Paint.TranslateTransform(info.Graphics, -cx, -cy, MatrixOrder.Prepend);
                    needResetTransform = true;
                }
                // The GDI+ path is used unless the painter is DirectX and allows control-cached
                // resources.
                if(!(info.Paint is DirectXPaint dxPaint) || !dxPaint.AllowUseControlCachedResource) {
                    // Unscaled drawing is used only when the handler left the bounds equal to the
                    // view info's frame rectangle. Changed bounds force a scaled draw into the new
                    // rectangle.
                    if(vInfo.CanDrawUnscaled && e.FrameBounds == vInfo.FrameRect)
                        info.Paint.DrawImageUnscaled(info.Graphics, e.CurrentFrame, e.FrameBounds.Location);
                    else
                        info.Paint.DrawImage(info.Graphics, e.CurrentFrame, e.FrameBounds);
                } else {
                    // The bitmap's pixels are copied into the device's DirectX image, which is
                    // then drawn with the whole bitmap as the source rectangle.
                    UpdateDirectXImage(e.CurrentFrame, vInfo.CurrentDevice.DirectXFrame);
                    dxPaint.DrawDirectXImage(vInfo.CurrentDevice.DirectXFrame, e.FrameBounds,
                        new RectangleF(0, 0, e.CurrentFrame.Width, e.CurrentFrame.Height), null);
                }
                // This resets to the identity transform, not to any transform that was set before
                // the rotation.
                if(needResetTransform) {
                    info.Paint.ResetTransform(info.Graphics); ;
                }
            }
        }
        /// <summary>
        /// The bitmap is locked read-only as 32-bit premultiplied ARGB for the upload. The finally
        /// block makes sure it is unlocked even if UpdateData throws.
        /// </summary>
        void UpdateDirectXImage(Bitmap img, DirectXImage dximage) {
            var bitmapInfo = img.LockBits(new Rectangle(0, 0, img.Width, img.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppPArgb);
            try {
                dximage.UpdateData(bitmapInfo.Scan0, bitmapInfo.Stride);
            }
            finally {
                img.UnlockBits(bitmapInfo);
            }
        }
    }
}
