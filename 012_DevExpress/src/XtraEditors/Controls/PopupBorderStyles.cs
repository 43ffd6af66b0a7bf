/*
 * Lists five popup border styles, and Simple, Flat and Style3D stay valid values but are hidden
 * from IntelliSense and the property grid.
 */
using System.ComponentModel;
namespace DevExpress.XtraEditors.Controls {
    public enum PopupBorderStyles {
        Default,
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        Simple,
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        Flat, 
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        Style3D,
        NoBorder
    }
}
