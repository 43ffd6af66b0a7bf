// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemPosition.

namespace DevExpress.Utils
{
    public enum ContextItemPosition { Default, Near, Center, Far, Left = Near }
}
