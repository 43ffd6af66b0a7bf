/*
 * Extension helpers for the overlay code. They read skin element properties, measure and locate
 * Windows Forms controls and forms, and resolve a control's look and feel. They also draw an image
 * at a uniform opacity and round doubles to bytes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraSplashScreen
{
    static class SkinElementExtensions
    {
        /// <summary>
        /// Returns null unless the element has both a frame delay and a frame count; otherwise
        /// returns their product. A delay of 50 with 20 frames gives 1000.
        /// </summary>
        public static int? GetRotationDuration(this SkinElement @this) {
            int? duration = null;
            if (@this.ContainsProperty(CommonSkins.OptFrameDelay) &&
                @this.ContainsProperty(CommonSkins.OptFrameCount)) {
                duration = @this.GetIntProperty(CommonSkins.OptFrameDelay) * @this.GetIntProperty(CommonSkins.OptFrameCount);
            }
            return duration;
        }
        public static bool ContainsProperty(this SkinElement @this, string propertyName) {
            return @this.Properties.ContainsProperty(propertyName);
        }
        public static int GetIntProperty(this SkinElement @this, string propertyName) {
            return @this.Properties.GetInteger(propertyName);
        }
    }
    static class ControlExtensions
    {
        public static Rectangle? GetWindowRect(this Control @this) {
            if (!@this.IsHandleCreated)
                return null;
            var rect = new NativeMethods.RECT();
            NativeMethods.GetWindowRect(@this.Handle, ref rect);
            var rc = rect.ToRectangle();
            // Clips a maximized form's window rectangle to the working area of the screen that
            // contains it.
            if (!rc.IsEmpty && @this is Form && NativeMethods.IsZoomed(@this.Handle))
                rc.Intersect(Screen.GetWorkingArea(rc));
            return rc;
        }
        public static Point GetMousePosition(this NativeWindow @this) {
            // Throws when the native window has no handle; otherwise converts the current cursor
            // position from screen to this window's client coordinates.
            if (@this.Handle == IntPtr.Zero) {
                throw new InvalidOperationException();
            }
            var r = new NativeMethods.POINT(Control.MousePosition);
            NativeMethods.ScreenToClient(@this.Handle, ref r);
            return r.ToPoint();
        }
        public static bool IsVisible(this Control @this) {
            if (!@this.Visible) {
                return false;
            }
            var bounds = @this.Bounds;
            // A control whose X equals minus its width, or whose Y equals minus its height, ends
            // exactly at its container's left or top edge. It counts as hidden even when Visible
            // is true.
            return bounds.X != -bounds.Width && bounds.Y != -bounds.Height;
        }
        public static UserLookAndFeel GetLookAndFeel(this Control @this) {
            var sl = @this as ISupportLookAndFeel;
            var lf = sl == null ? null : sl.LookAndFeel;
            // Uses the control's own look and feel only when the control supports one and does not
            // follow the default. Every other case falls back to UserLookAndFeel.Default.
            if (lf != null && !lf.UseDefaultLookAndFeel)
                return lf.ActiveLookAndFeel;
            return UserLookAndFeel.Default;
        }
        public static void DrawImage(this GraphicsCache @this, Image image, Rectangle bounds, byte alpha) {
            // Converts a 0-255 alpha to the 0-1 range: 128 becomes about 0.502.
            @this.DrawImage(image, bounds, alpha / (float)0xFF);
        }
        public static void DrawImage(this GraphicsCache @this, Image image, Rectangle bounds, float alpha) {
            // A new ColorMatrix starts as the identity, so setting Matrix33 scales only the alpha
            // channel of every pixel.
            var imgAttribs = new System.Drawing.Imaging.ColorMatrix { Matrix33 = alpha };
            @this.Paint.DrawImageWithColorMatrix(@this.Graphics, image, bounds, new Rectangle(0, 0, image.Width, image.Height), imgAttribs);
        }
        public static Form GetOwnerForm(this Control @this) {
            var result = FindTopLevelForm(@this);
            // For an MDI child, the MDI parent is reported as the owner.
            if (result != null && result.IsMdiChild)
                result = result.MdiParent;
            return result;
        }
        public static Form FindTopLevelForm(this Control @this) {
            var result = @this.FindForm();
            // Climbs through forms hosted inside other controls until it finds a top-level form or
            // a form with no parent. A control outside any form gives null.
            while (result?.Parent != null && !result.TopLevel)
                result = result.Parent.FindForm();
            return result;
        }
        public static bool SupportsSvg(this SkinElement @this) {
            return @this.Image.HasSvgImage;
        }
        public static byte MathRound(this double value) {
            // Adds 0.5 before the truncating cast, so for non-negative values 127.5 becomes 128
            // and 127.4 becomes 127.
            return (byte)(value + 0.5d);
        }
    }
}
