/*
 * Lists the Solid and Broken styles, and Broken is hidden from IntelliSense and the property grid.
 */
using System.ComponentModel;
namespace DevExpress.XtraEditors.Controls {
    public enum ProgressViewStyle {
        Solid,
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        Broken
    }
}
