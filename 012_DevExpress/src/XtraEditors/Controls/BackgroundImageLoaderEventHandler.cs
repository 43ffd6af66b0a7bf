/*
 * Declares the handler delegate that takes a sender and a BackgroundImageLoaderEventArgs, which is
 * the only type defined here.
 */
using System.Windows.Forms;
using DevExpress.XtraPrinting;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.TaskScheduling;
namespace DevExpress.XtraEditors.Controls {
    public delegate void BackgroundImageLoaderEventHandler(object sender, BackgroundImageLoaderEventArgs e);
}
