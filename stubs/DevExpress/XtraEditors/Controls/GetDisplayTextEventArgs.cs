// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.GetDisplayTextEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>The text an editor is about to show; a handler may replace DisplayText.</summary>
    public class GetDisplayTextEventArgs : EventArgs
    {
        public GetDisplayTextEventArgs(object value, string displayText) { Value = value; DisplayText = displayText; }
        public object Value { get; }
        public string DisplayText { get; set; }
    }
}
