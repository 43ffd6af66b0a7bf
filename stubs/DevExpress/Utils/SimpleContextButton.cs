// Stand-in for the DevExpress library: DevExpress.Utils.SimpleContextButton.

namespace DevExpress.Utils
{
    public class SimpleContextButton : ContextItem
    {
    }
}
