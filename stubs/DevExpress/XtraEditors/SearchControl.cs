// Stand-in for the DevExpress library: DevExpress.XtraEditors.SearchControl.
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>A search box for a client control.</summary>
    public class SearchControl : ButtonEdit
    {
        /// <summary>Asked of a search client which columns it searches; the stand-in's search goes through its client's filter.</summary>
        public event System.EventHandler<QueryIsSearchColumnEventArgs> QueryIsSearchColumn;
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemSearchControl(); }
        public new RepositoryItemSearchControl Properties { get { return (RepositoryItemSearchControl)base.Properties; } }
        public object Client { get { return Properties.Client; } set { Properties.Client = value; } }
    }
}
