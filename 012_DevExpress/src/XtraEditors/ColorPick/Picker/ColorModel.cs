/*
 * Lists the RGB and HSB color models, with RGB as the zero default.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    public enum ColorModel {
        RGB,
        HSB
    };
}
