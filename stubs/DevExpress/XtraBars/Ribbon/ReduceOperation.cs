// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.ReduceOperation.
namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>How a ribbon page shrinks a group when space runs short; kept, the stand-in ribbon does not shrink.</summary>
    public class ReduceOperation
    {
        public ReduceOperationBehavior Behavior { get; set; }
        public string GroupName { get; set; }
        public int ItemLinkIndex { get; set; }
        public int ItemLinksCount { get; set; }
        public ReduceOperationType Operation { get; set; }
    }
}
