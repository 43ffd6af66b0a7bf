// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>The value an in-place editor is about to write; Valid = False keeps the editor open with ErrorText.</summary>
    public class BaseContainerValidateEditorEventArgs : EventArgs
    {
        public BaseContainerValidateEditorEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool Valid { get; set; } = true;
        public string ErrorText { get; set; } = "";
    }
}
