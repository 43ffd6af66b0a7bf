/*
 * Paints a calendar's footer buttons. Draw reads the footer view info from the calendar view info
 * and passes each visible button to DrawButton. DrawButton either shows a running animation frame
 * or falls back to the paint style's button painter. The button info borrows the caller's graphics
 * cache only while it is being drawn.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Animation;

namespace DevExpress.XtraEditors.Calendar.Painting {
    /// <summary>
    /// Adds nothing to the base footer painting.
    /// </summary>
    public class VistaDateEditCalendarFooterObjectPainter : CalendarFooterObjectPainter {
    }
    public class CalendarFooterObjectPainter {
        public virtual void Draw(CalendarControlInfoArgs info) {
            CalendarFooterViewInfo footer = (CalendarFooterViewInfo)((CalendarViewInfo)info.ViewInfo).Footer;
            // Buttons are drawn in a fixed order of Today, Clear, OK and Cancel, and hidden ones
            // are skipped.
            if(footer.ShowTodayButton)
                DrawButton(info, footer.TodayButtonInfo);
            if(footer.ShowClearButton)
                DrawButton(info, footer.ClearButtonInfo);
            if(footer.ShowOkButton)
                DrawButton(info, footer.OkButtonInfo);
            if(footer.ShowCancelButton)
                DrawButton(info, footer.CancelButtonInfo);
        }
        protected virtual void DrawButton(CalendarControlInfoArgs info, EditorButtonObjectInfoArgs buttonInfo) {
            CalendarFooterViewInfo footer = (CalendarFooterViewInfo)((CalendarViewInfo)info.ViewInfo).Footer;
            try {
                // The cache is attached only for this call and cleared in the finally block. The
                // button info therefore never keeps a cache after painting, even when a frame draw
                // returns early or an exception is thrown.
                buttonInfo.Cache = info.Cache;
                if(!footer.Calendar.SuppressDrawAnimationFrame) {
                    var frame = DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.Get(info.ViewInfo.Calendar, buttonInfo) as DevExpress.Utils.Drawing.Animation.BitmapBaseAnimationInfo;
                    // When the animator has a bitmap frame for this button and draws it, the
                    // static button is not painted over the frame.
                    if(frame != null && DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.DrawFrame(info.Cache, frame))
                        return;
                }
                footer.ViewInfo.PaintStyle.ButtonPainter.DrawObject(buttonInfo);
            }
            finally {
                buttonInfo.Cache = null;
            }
        }
    }
}
