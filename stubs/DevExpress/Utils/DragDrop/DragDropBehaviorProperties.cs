// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragDropBehaviorProperties.

namespace DevExpress.Utils.DragDrop
{
    public class DragDropBehaviorProperties
    {
        public bool AllowDrop { get; set; } = true;
        public bool InsertIndicatorVisible { get; set; } = true;
        public bool PreviewVisible { get; set; } = true;
    }
}
