/*
 * Declares click and press notices for a clickable calendar object.
 */
namespace DevExpress.XtraEditors.Controls {
    public interface ICalendarClickableObject {
        void OnClick();
        void OnPress();
    }
}
