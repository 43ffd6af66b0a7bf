/*
 * Before is an alias of Left (1) and After an alias of Right (2), so the values go on with Bottom
 * at 3 and None at 4.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlDropSide {
        Top,
        Left,
        Before = Left,
        Right,
        After = Right,
        Bottom,
        None
    }
}
