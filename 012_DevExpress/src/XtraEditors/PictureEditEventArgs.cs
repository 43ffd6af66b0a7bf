/*
 * Two event-argument types carry drawing state for a picture edit, one made before its content is
 * drawn and one after. Both keep the graphics info and view info given to their constructors,
 * readable only.
 */
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Drawing;
using System.Drawing.Imaging;
namespace DevExpress.XtraEditors {
    public class BeforeContentDrawEventArgs : EventArgs {
        public BeforeContentDrawEventArgs(ControlGraphicsInfoArgs graphicsInfo, PictureEditViewInfo vi, RectangleF screen, RectangleF source) {
            this.GraphicsInfo = graphicsInfo;
            this.ScreenRect = screen;
            this.SourceRect = source;
            this.ViewInfo = vi;
        }
        public PictureEditViewInfo ViewInfo { get; private set; }
        public RectangleF ScreenRect { get; private set; }
        public RectangleF SourceRect { get; private set; }
        public ControlGraphicsInfoArgs GraphicsInfo { get; private set; }
        /// <summary>
        /// The only settable member, so an event handler can pass a color matrix back to the code
        /// that raised the event; it stays null unless set.
        /// </summary>
        public ColorMatrix CustomColorMatrix { get; set; }
    }
    /// <summary>
    /// Unlike the before-draw arguments, holds no rectangles or color matrix.
    /// </summary>
    public class AfterContentDrawEventArgs : EventArgs {
        public AfterContentDrawEventArgs(ControlGraphicsInfoArgs graphicsInfo, PictureEditViewInfo vi) {
            this.GraphicsInfo = graphicsInfo;
            this.ViewInfo = vi;
        }
        public PictureEditViewInfo ViewInfo { get; private set; }
        public ControlGraphicsInfoArgs GraphicsInfo { get; private set; }
    }
}
