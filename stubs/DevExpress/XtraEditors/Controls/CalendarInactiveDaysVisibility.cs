// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CalendarInactiveDaysVisibility.
namespace DevExpress.XtraEditors.Controls
{
    public enum CalendarInactiveDaysVisibility { Visible, Hidden }
}
