// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of a number editor; the calculator drop-down is not rebuilt.</summary>
    public class RepositoryItemCalcEdit : RepositoryItemPopupBase
    {
            public event System.EventHandler ValueChanged;
        public event DevExpress.XtraEditors.Controls.QueryProcessKeyEventHandler QueryProcessKey;
        internal void RaiseQueryProcessKey(object sender, System.Windows.Forms.Keys keyData) { QueryProcessKey?.Invoke(sender, new DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs(keyData)); }
        internal void RaiseValueChanged(object sender) { ValueChanged?.Invoke(sender, System.EventArgs.Empty); }
        /// <summary>A number editor.</summary>
        public override BaseEdit CreateEditor() { return new CalcEdit(); }
    }
}
