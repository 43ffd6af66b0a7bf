// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class GridControl : UserControl, ISupportInitialize
    {
        /// <summary>The handle of no row (as the view returns when a search finds none).</summary>
        public const int InvalidRowHandle = int.MinValue;
        object dataSource;
        BaseView mainView;
        /// <summary>The rows shown; setting it fills the main view's columns from the data when it has none.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set { dataSource = value; mainView?.OnDataSourceChanged(); }
        }
        public BaseView MainView
        {
            get { return mainView; }
            set { mainView = value; if (value != null) { value.GridControl = this; value.OnDataSourceChanged(); } }
        }
        public ViewList ViewCollection { get; } = new ViewList();
        public RepositoryItemList RepositoryItems { get; } = new RepositoryItemList();
        public ControlNavigator EmbeddedNavigator { get; } = new ControlNavigator();
        public bool UseEmbeddedNavigator { get; set; }
        public bool ShowOnlyPredefinedDetails { get; set; }
        public GridLevelTree LevelTree { get; } = new GridLevelTree();
        public event KeyEventHandler ProcessGridKey;
        public void ForceInitialize() { mainView?.OnDataSourceChanged(); }
        public void BeginInit() { }
        public void EndInit() { }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            ProcessGridKey?.Invoke(this, e);
            if (!e.Handled) base.OnKeyDown(e);
        }
        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            mainView?.RaiseDoubleClick(e);
        }
        public class ViewList : List<BaseView> { public void AddRange(BaseView[] views) { base.AddRange(views); } }
        public class RepositoryItemList : List<DevExpress.XtraEditors.Repository.RepositoryItem> { public void AddRange(DevExpress.XtraEditors.Repository.RepositoryItem[] items) { base.AddRange(items); } }
    }
}
