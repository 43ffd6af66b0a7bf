// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPopupContainerEdit : RepositoryItemPopupBase
    {
        public event QueryResultValueEventHandler QueryResultValue;
        /// <summary>Asks the handlers for the value the popup gives back (what closing the popup does).</summary>
        public object RaiseQueryResultValue(object sender, object value)
        {
            var e = new QueryResultValueEventArgs { Value = value };
            QueryResultValue?.Invoke(sender, e);
            return e.Value;
        }
    }
}
