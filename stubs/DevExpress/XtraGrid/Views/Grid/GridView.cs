// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridView.
using System.Linq;
using System.Xml.Linq;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Menu;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : ColumnView
    {
        public GridView() { }
        public GridView(GridControl grid) { if (grid != null) grid.MainView = this; }

        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
        public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public OptionsLayoutGrid OptionsLayout { get; } = new OptionsLayoutGrid();
        public GridGroupSummaryItemCollection GroupSummary { get; } = new GridGroupSummaryItemCollection();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public DrawFocusRectStyle FocusRectStyle { get; set; } = DrawFocusRectStyle.CellFocus;
        public int FooterPanelHeight { get; set; }
        public bool IsFindPanelVisible { get; private set; }
        public void ShowFindPanel() { IsFindPanelVisible = true; }
        public void HideFindPanel() { IsFindPanelVisible = false; }

        public void ClearGrouping() { BeginUpdate(); foreach (var c in Columns) c.GroupIndex = -1; EndUpdate(); }
        public void BestFitColumns() { BestFitColumns(false); }
        public void BestFitColumns(bool fast) { BeginUpdate(); foreach (var c in Columns) c.BestFit(); EndUpdate(); }

        public event PopupMenuShowingEventHandler PopupMenuShowing;
        /// <summary>Raises PopupMenuShowing for the column header menu; returns the menu unless a handler refused it.</summary>
        internal GridViewMenu RaiseColumnMenu(GridColumn column)
        {
            if (!OptionsMenu.EnableColumnMenu) return null;
            var e = new PopupMenuShowingEventArgs(new GridViewColumnMenu(this, column));
            if (PopupMenuShowing != null) PopupMenuShowing(this, e);
            return e.Allow ? e.Menu : null;
        }

        protected override XElement SaveLayoutCore()
        {
            var root = base.SaveLayoutCore();
            if (!OptionsLayout.Columns.StoreLayout) root.Element("Columns").Remove();
            if (OptionsLayout.StoreFormatRules) root.Add(new XElement("FormatRules"));
            return root;
        }
        protected override void RestoreLayoutCore(XElement root)
        {
            if (OptionsLayout.Columns.StoreLayout) base.RestoreLayoutCore(root);
        }
    }
}
