// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemVisibility.

namespace DevExpress.Utils
{
    public enum ContextItemVisibility { Auto, Visible, Hidden }
}
