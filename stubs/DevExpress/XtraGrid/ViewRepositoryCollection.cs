// Stand-in for the DevExpress library: DevExpress.XtraGrid.ViewRepositoryCollection.
using System.Collections.ObjectModel;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class ViewRepositoryCollection : Collection<BaseView>
    {
        /// <summary>Adds the views not in the collection yet.</summary>
        public void AddRange(BaseView[] views) { foreach (var v in views) if (!Contains(v)) Add(v); }
    }
}
