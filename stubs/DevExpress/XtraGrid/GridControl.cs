// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridControl.
using System;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    /// <summary>
    /// Shows the rows of its DataSource in the visible columns of its main view (a DataGridView inside)
    /// and keeps the focused row of the view in step with the grid's current row.
    /// </summary>
    public class GridControl : UserControl
    {
        readonly DataGridView grid;
        BaseView mainView;
        object dataSource;
        bool refreshing;

        public GridControl()
        {
            grid = new DataGridView
            {
                Dock = DockStyle.Fill, AutoGenerateColumns = false, AllowUserToAddRows = false,
                AllowUserToDeleteRows = false, RowHeadersVisible = false, Name = "gridCore",
                SelectionMode = DataGridViewSelectionMode.FullRowSelect
            };
            grid.CurrentCellChanged += (s, e) =>
            {
                if (!refreshing && grid.CurrentCell != null && MainView is ColumnView)
                    ((ColumnView)MainView).SetFocusedRowFromGrid(grid.CurrentCell.RowIndex);
            };
            grid.ColumnHeaderMouseClick += (s, e) =>
            {
                var view = MainView as GridView;
                if (e.Button != MouseButtons.Right || view == null) return;
                var column = view.VisibleColumns.ElementAtOrDefault(e.ColumnIndex);
                var menu = view.RaiseColumnMenu(column);
                if (menu != null) menu.ShowPopup(grid, grid.PointToClient(Cursor.Position));
            };
            grid.ColumnWidthChanged += (s, e) =>
            {
                var view = MainView as ColumnView;
                if (refreshing || view == null) return;
                var column = view.VisibleColumns.ElementAtOrDefault(e.Column.Index);
                if (column != null && column.Width != e.Column.Width) column.Width = e.Column.Width;
            };
            Controls.Add(grid);
            Views = new Collection<BaseView>();
        }

        public Collection<BaseView> Views { get; private set; }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();

        public BaseView MainView
        {
            get
            {
                if (mainView == null) MainView = new GridView();
                return mainView;
            }
            set
            {
                mainView = value;
                if (value == null) return;
                value.GridControl = this;
                if (!Views.Contains(value)) Views.Insert(0, value);
                RefreshView();
            }
        }
        public BaseView DefaultView { get { return MainView; } }
        public ColumnView FocusedView { get { return MainView as ColumnView; } }

        /// <summary>Rows to show; a view without columns gets one for every field.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                var view = MainView as ColumnView;
                if (view != null && view.Columns.Count == 0 && value != null) view.PopulateColumns(value);
                RefreshView();
            }
        }

        /// <summary>Rebuilds the shown columns from the visible columns of the main view.</summary>
        internal void RefreshView()
        {
            var view = mainView as ColumnView;
            if (view == null || view.IsUpdateLocked) return;
            refreshing = true;
            try
            {
                grid.DataSource = null;
                grid.Columns.Clear();
                foreach (var c in view.VisibleColumns)
                {
                    var col = new DataGridViewTextBoxColumn
                    {
                        Name = string.IsNullOrEmpty(c.Name) ? c.FieldName : c.Name, DataPropertyName = c.FieldName,
                        HeaderText = c.GetCaption(), Width = c.Width, ReadOnly = c.OptionsColumn.ReadOnly || !c.OptionsColumn.AllowEdit
                    };
                    if (c.DisplayFormat.FormatType != DevExpress.Utils.FormatType.None) col.DefaultCellStyle.Format = c.DisplayFormat.FormatString;
                    grid.Columns.Add(col);
                }
                grid.DataSource = dataSource;
            }
            finally { refreshing = false; }
            FocusRow(view.FocusedRowHandle);
        }
        internal void RefreshData() { grid.Refresh(); }

        internal void FocusRow(int rowHandle)
        {
            if (rowHandle < 0 || rowHandle >= grid.Rows.Count || grid.Columns.Count == 0) return;
            refreshing = true;
            try { grid.CurrentCell = grid.Rows[rowHandle].Cells[0]; } catch (InvalidOperationException) { }
            finally { refreshing = false; }
        }
        internal bool IsEditing { get { return grid.IsCurrentCellInEditMode; } }
        internal void ShowEditor(int rowHandle, GridColumn column)
        {
            var view = MainView as ColumnView;
            int ci = view == null || column == null ? -1 : view.VisibleColumns.IndexOf(column);
            if (ci < 0 || rowHandle < 0 || rowHandle >= grid.Rows.Count) return;
            if (!column.OptionsColumn.AllowEdit || column.OptionsColumn.ReadOnly) return;
            grid.CurrentCell = grid.Rows[rowHandle].Cells[ci];
            grid.BeginEdit(false);
        }
        internal void CloseEditor() { grid.EndEdit(); }
        internal void ClearSelection() { grid.ClearSelection(); }

        public void RefreshDataSource() { RefreshView(); }
        public void ForceInitialize() { RefreshView(); }
        public void BeginUpdate() { if (mainView != null) mainView.BeginUpdate(); }
        public void EndUpdate() { if (mainView != null) mainView.EndUpdate(); }
    }
}
