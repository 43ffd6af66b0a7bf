// Stand-in for the DevExpress library: DevExpress.XtraGrid.ViewRepositoryCollection.
using System.Collections.Generic;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    /// <summary>Adds views to a grid's list of views.</summary>
    public class ViewRepositoryCollection
    {
        readonly IList<BaseView> views;
        public ViewRepositoryCollection(IList<BaseView> views) { this.views = views; }
        public void AddRange(BaseView[] items) { foreach (var v in items) if (!views.Contains(v)) views.Add(v); }
    }
}
