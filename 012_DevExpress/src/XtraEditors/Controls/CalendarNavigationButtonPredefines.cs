/*
 * Lists the navigation button kinds Right, Left and Text, with Right as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum CalendarNavigationButtonPredefines {
        Right, Left, Text
    }
}
