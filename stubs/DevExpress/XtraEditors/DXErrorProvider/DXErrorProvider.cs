// Stand-in for the DevExpress library: DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public class DXErrorProvider : ErrorProvider
    {
        readonly System.Collections.Generic.List<Control> marked = new System.Collections.Generic.List<Control>();
        public DXErrorProvider() { }
        /// <summary>Adds the provider to the container, which disposes it with its owner.</summary>
        public DXErrorProvider(IContainer container) : base(container) { }
        /// <summary>Marks the control; the error type is shown only through the text (one icon for all).</summary>
        public void SetError(Control control, string errorText, ErrorType errorType)
        {
            SetError(control, errorText);
            if (!string.IsNullOrEmpty(errorText) && !marked.Contains(control)) marked.Add(control);
        }
        /// <summary>Removes the marks of every control.</summary>
        public void ClearErrors()
        {
            foreach (Control c in marked) SetError(c, "");
            marked.Clear();
            Clear();
        }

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
