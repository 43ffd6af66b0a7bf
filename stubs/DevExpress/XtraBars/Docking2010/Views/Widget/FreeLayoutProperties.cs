// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.FreeLayoutProperties.
namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>Settings of a widget view's free layout (kept; documents are not dragged by the stand-in).</summary>
    public class FreeLayoutProperties
    {
        public ItemDragStyle ItemDragStyle { get; set; }
    }
}
