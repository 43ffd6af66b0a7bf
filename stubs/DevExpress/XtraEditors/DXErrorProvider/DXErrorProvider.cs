// Stand-in for the DevExpress library: DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public class DXErrorProvider : ErrorProvider
    {
        /// <summary>The system icon of the error type (none for ErrorType.None).</summary>
        public static Image GetErrorIconInternal(ErrorType errorType)
        {
            switch (errorType)
            {
                case ErrorType.None: return null;
                case ErrorType.Information: return SystemIcons.Information.ToBitmap();
                case ErrorType.Warning: return SystemIcons.Warning.ToBitmap();
                default: return SystemIcons.Error.ToBitmap();
            }
        }
    }
}
