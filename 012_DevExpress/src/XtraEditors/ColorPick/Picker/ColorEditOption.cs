/*
 * Lists the Hue, Saturation and Brightness options, numbered zero to two.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    public enum ColorEditOption {
        Hue, Saturation, Brightness
    };
}
