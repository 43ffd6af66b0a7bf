// Stand-in for the DevExpress library: the tool strip host of the stand-in's drop-down lists and bar editors.
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>A ToolStripControlHost that disposes its control only when disposed itself, not from its finalizer: Mono's
    /// disposes the control there too, and at an application domain's unload that control's buffers may be finalized
    /// already, which throws on the finalizer thread.</summary>
    internal sealed class ControlHost : ToolStripControlHost
    {
        public ControlHost(Control c) : base(c) { }
        protected override void Dispose(bool disposing)
        {
            if (disposing) base.Dispose(true);
        }
    }
}
