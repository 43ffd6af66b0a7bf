/*
 * Declares the argument types used by calendar painters, plus the base right-area painter and two
 * header painters. CalendarControlInfoArgs exposes its view info as CalendarViewInfoBase by
 * casting the base value. CalendarHeaderInfoArgs reaches the view info through Header, so Header
 * must be set before ViewInfo is read.
 */
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Calendar.Painting {
    public class CalendarControlInfoArgs : ControlGraphicsInfoArgs {
        public CalendarControlInfoArgs(DevExpress.XtraEditors.ViewInfo.BaseControlViewInfo viewInfo, GraphicsCache cache, Rectangle bounds) : base(viewInfo, cache, bounds) {
        }
        /// <summary>
        /// Hides the base property. The cast throws if the args were built with a view info of
        /// another type.
        /// </summary>
        public new CalendarViewInfoBase ViewInfo { get { return (CalendarViewInfoBase)base.ViewInfo; } }
    }
    public class CalendarRightAreaObjectPainter {
        /// <summary>
        /// The base right area paints nothing, and subclasses such as the clock painter supply the
        /// drawing.
        /// </summary>
        public virtual void Draw(CalendarControlInfoArgs info) {
        }
    }
    public class CalendarHeaderInfoArgs {
        public GraphicsCache Cache { get; set; }
        public CalendarHeaderViewInfoBase Header { get; set; }
        public CalendarViewInfoBase ViewInfo { get { return Header.ViewInfo; } }

    }
    public class FluentCalendarHeaderObjectPainter : CalendarHeaderObjectPainter {
    }
    public class ClassicNewCalendarHeaderObjectPainter : CalendarHeaderObjectPainter {
        protected override void DrawContent(CalendarHeaderInfoArgs info) {
            // The background is filled before the base content, so captions and buttons land on
            // top of it.
            DrawBackrgound(info);
            base.DrawContent(info);
        }
        void DrawBackrgound(CalendarHeaderInfoArgs info) {
            // A skin element is used only under the skin style and only when the header returns
            // skin info. Otherwise the header appearance fills the content bounds.
            if(info.ViewInfo.LookAndFeel.ActiveStyle == LookAndFeel.ActiveLookAndFeelStyle.Skin) {
                var skinInfo = info.Header.GetBackgroundInfo();
                if(skinInfo != null) {
                    ObjectPainter.DrawObject(info.Cache, DevExpress.Skins.SkinElementPainter.Default, skinInfo);
                    return;
                }
            }
            info.ViewInfo.PaintStyle.HeaderAppearance.FillRectangle(info.Cache, info.Header.ContentBounds);
        }
    }
}
