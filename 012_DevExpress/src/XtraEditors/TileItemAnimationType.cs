/*
 * Numbers eight item animation types explicitly, from EnterDrag at zero to Hover at seven.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemAnimationType {
        EnterDrag = 0,
        ExitDrag = 1,
        Press = 2,
        Unpress = 3,
        MoveDrag = 4,
        Arrival = 5,
        Content = 6,
        Hover = 7,
    }
}
