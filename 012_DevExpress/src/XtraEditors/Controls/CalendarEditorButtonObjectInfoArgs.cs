/*
 * Adapts editor buttons and a footer view info for calendar use. Both button info classes pass
 * true to the base constructor and fulfil the calendar clickable contract: OnClick raises the
 * wrapped button's Click event and OnPress does nothing. The footer class only forwards its view
 * info to the base.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Controls {
    public class CalendarEditorButtonObjectInfoArgs : EditorButtonObjectInfoArgs, ICalendarClickableObject {
        public CalendarEditorButtonObjectInfoArgs(EditorButton button, AppearanceObject backStyle) : base(button, backStyle, true) { }
        public void OnClick() {
            Button.RaiseClick();
        }
        /// <summary>
        /// A press has no effect; only a completed click triggers the button's Click handlers.
        /// </summary>
        public void OnPress() {
        }
    }
    public class FluentCalendarEditorButtonObjectInfoArgs : EditorButtonObjectInfoArgs, ICalendarClickableObject {
        public FluentCalendarEditorButtonObjectInfoArgs(EditorButton button, AppearanceObject backStyle) : base(button, backStyle, true) { }
        public void OnClick() {
            Button.RaiseClick();
        }
        public void OnPress() {
        }
    }

    public class FluentCalendarFooterViewInfo : CalendarFooterViewInfo {
        public FluentCalendarFooterViewInfo(CalendarViewInfoBase viewInfo)
            : base(viewInfo) {
        }
    }
}
