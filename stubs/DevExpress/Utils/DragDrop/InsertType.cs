// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.InsertType.

namespace DevExpress.Utils.DragDrop
{
    public enum InsertType { None, Before, After, AsChild, Between }
}
