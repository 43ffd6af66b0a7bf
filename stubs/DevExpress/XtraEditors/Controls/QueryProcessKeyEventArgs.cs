// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>A key the editor is about to process; Cancel leaves it to the container.</summary>
    public class QueryProcessKeyEventArgs : CancelEventArgs
    {
        public QueryProcessKeyEventArgs(Keys keyData) { KeyData = keyData; }
        public Keys KeyData { get; }
    }
}
