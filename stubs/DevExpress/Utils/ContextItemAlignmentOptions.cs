// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemAlignmentOptions.

namespace DevExpress.Utils
{
    public class ContextItemAlignmentOptions
    {
        public ContextItemPanel Panel { get; set; }
        public ContextItemPosition Position { get; set; }
    }
}
