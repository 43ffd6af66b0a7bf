/*
 * Classic-new calendar paint style: it changes the header painter, draws the header font in bold,
 * gives the arrow buttons the back colors of the day cells, and reads header text colors from the
 * skin. The pressed and highlighted arrow appearances are cloned from the base on first access and
 * cached. For the header fore colors, the skin's header background element comes first and the
 * base color is used when none is available.
 */
using DevExpress.XtraEditors;
using DevExpress.Skins;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using System.Drawing;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Controls {
    public class ClassicNewPaintStyleSkin : CalendarPaintStyleSkin {
        public ClassicNewPaintStyleSkin(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
        /// <summary>
        /// A new painter instance is created on every access.
        /// </summary>
        protected internal override CalendarHeaderObjectPainter HeaderPainter { get { return new ClassicNewCalendarHeaderObjectPainter(); } }
        protected override Font CreateHeaderFont() {
            // Derives a bold font from the base header font, keeping its family and size.
            return new System.Drawing.Font(base.CreateHeaderFont(), FontStyle.Bold);
        }
        AppearanceObject pressedArrowAppearance;
        public override AppearanceObject PressedArrowAppearance {
            get {
                // Built once; later changes to the base arrow appearance or the day cell back
                // color do not show up after the first read.
                if(pressedArrowAppearance == null) {
                    pressedArrowAppearance = (AppearanceObject)base.PressedArrowAppearance.Clone();
                    pressedArrowAppearance.BackColor = this.PressedDayCellAppearance.BackColor;
                }
                return pressedArrowAppearance;
            }
        }
        AppearanceObject highlighArrowAppearance;
        public override AppearanceObject HighlightArrowAppearance {
            get {
                if(highlighArrowAppearance == null) {
                    highlighArrowAppearance = (AppearanceObject)base.HighlightArrowAppearance.Clone();
                    highlighArrowAppearance.BackColor = this.HighlightDayCellAppearance.BackColor;
                }
                return highlighArrowAppearance;
            }
        }
        protected virtual Color GetHeaderForeColorCore(ObjectState state) {
            // Calls base.CalendarHeaderForeColor in the fallback branch; calling the overridden
            // property instead would recurse back here.
            SkinElementInfo info = ViewInfo.Header.GetBackgroundInfo();
            if(info != null)
                return info.Element.Color.GetForeColor();
            return base.CalendarHeaderForeColor;
        }
        protected override Color CalendarHeaderForeColor { get { return GetHeaderForeColorCore(DevExpress.Utils.Drawing.ObjectState.Normal); } }
        protected override Color HeaderForeColor { get { return GetHeaderForeColorCore(DevExpress.Utils.Drawing.ObjectState.Normal); } }
        protected override Color HeaderForeColorPressed { get { return GetHeaderForeColorCore(DevExpress.Utils.Drawing.ObjectState.Pressed); } }
        protected override Color HeaderForeColorHighlight { get { return GetHeaderForeColorCore(DevExpress.Utils.Drawing.ObjectState.Hot); } }
    }
}
