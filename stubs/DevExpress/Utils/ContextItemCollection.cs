// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemCollection.

namespace DevExpress.Utils
{
    public class ContextItemCollection : System.Collections.Generic.List<ContextItem>
    {
    }
}
