// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemPanel.

namespace DevExpress.Utils
{
    public enum ContextItemPanel { Center, Top, Bottom, Left, Right }
}
