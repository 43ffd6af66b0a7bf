/*
 * Lists the Default, Left and Right glyph locations, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditGlyphLocation {
        Default,
        Left,
        Right,
    }
}
