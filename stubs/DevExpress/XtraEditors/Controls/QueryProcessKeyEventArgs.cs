// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs.
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Controls
{
    /// <summary>Asks whether an editor processes the key (KeyData); the handler may say no.</summary>
    public class QueryProcessKeyEventArgs : System.ComponentModel.CancelEventArgs
    {
        public QueryProcessKeyEventArgs(Keys keyData) { KeyData = keyData; }
        public Keys KeyData { get; }
        public bool IsNeededKey { get; set; } = true;
    }
}
