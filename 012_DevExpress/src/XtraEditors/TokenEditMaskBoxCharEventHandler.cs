/*
 * Declares a handler delegate for TokenEditMaskBoxCharEventArgs that is hidden from IntelliSense
 * and the property browser.
 */
using System.ComponentModel;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors{
    [
    EditorBrowsable(EditorBrowsableState.Never),
    Browsable(false)
    ]
    public delegate void TokenEditMaskBoxCharEventHandler(object sender, TokenEditMaskBoxCharEventArgs e);
}
