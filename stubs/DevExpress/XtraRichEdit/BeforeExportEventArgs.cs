// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.BeforeExportEventArgs.
namespace DevExpress.XtraRichEdit
{
    /// <summary>The options of an export about to run; a handler may change them.</summary>
    public class BeforeExportEventArgs : System.EventArgs
    {
        public BeforeExportEventArgs(object options) { Options = options; }
        public object Options { get; }
    }
}
