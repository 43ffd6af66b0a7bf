// Stand-in for the DevExpress library: DevExpress.XtraTabbedMdi.FloatPageDragMode.

namespace DevExpress.XtraTabbedMdi
{
    public enum FloatPageDragMode { Default, Preview, FullWindow }
}
