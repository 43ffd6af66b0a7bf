// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileView.
using System;
using System.Collections.Generic;
using DevExpress.Utils;
using DevExpress.XtraEditors.TableLayout;

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A view that shows each row as a tile of its template; the stand-in grid shows the rows as lines. A click on
    /// a row raises ItemClick (ItemDoubleClick, ItemRightClick) with the tile of the focused row.</summary>
    public class TileView : DevExpress.XtraGrid.Views.Base.ColumnView
    {
        public TileView()
        {
            Click += (s, e) => ItemClick?.Invoke(this, new TileViewItemClickEventArgs(FocusedTile()));
            DoubleClick += (s, e) => ItemDoubleClick?.Invoke(this, new TileViewItemClickEventArgs(FocusedTile()));
            MouseUp += (s, e) => { if (e.Button == System.Windows.Forms.MouseButtons.Right) ItemRightClick?.Invoke(this, new TileViewItemClickEventArgs(FocusedTile())); };
        }
        TileViewItem FocusedTile()
        {
            var item = new TileViewItem(FocusedRowHandle, null);
            item.Elements.AddRange(TileTemplate);
            ItemCustomize?.Invoke(this, new TileViewItemCustomizeEventArgs(item));
            return item;
        }
        /// <summary>The tile (row) at a client point of the grid, as the view's rows are hit-tested.</summary>
        public DevExpress.XtraGrid.Views.Tile.ViewInfo.TileViewHitInfo CalcHitInfo(int x, int y)
        {
            var h = CalcHitInfo(new System.Drawing.Point(x, y));
            return new DevExpress.XtraGrid.Views.Tile.ViewInfo.TileViewHitInfo { HitPoint = h.HitPoint, RowHandle = h.RowHandle, HitTest = h.HitTest };
        }
        public TileViewOptionsTiles OptionsTiles { get; } = new TileViewOptionsTiles();
        public TileViewOptionsKanban OptionsKanban { get; } = new TileViewOptionsKanban();
        public TileViewOptionsList OptionsList { get; } = new TileViewOptionsList();
        public TileViewOptionsDragDrop OptionsDragDrop { get; } = new TileViewOptionsDragDrop();
        public DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior OptionsBehavior { get; } = new DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior();
        public DevExpress.XtraGrid.Views.Grid.GridOptionsFind OptionsFind { get; } = new DevExpress.XtraGrid.Views.Grid.GridOptionsFind();
        public TileViewColumns ColumnSet { get; } = new TileViewColumns();
        public TileViewAppearances Appearance { get; } = new TileViewAppearances();
        public List<TableRowDefinition> TileRows { get; } = new List<TableRowDefinition>();
        public List<TableColumnDefinition> TileColumns { get; } = new List<TableColumnDefinition>();
        public List<TableSpan> TileSpans { get; } = new List<TableSpan>();
        public List<TileViewItemElement> TileTemplate { get; } = new List<TileViewItemElement>();
        public List<ItemTemplate> Templates { get; } = new List<ItemTemplate>();
        public ContextItemCollection ContextButtons { get; } = new ContextItemCollection();
        public ContextButtonOptions ContextButtonOptions { get; } = new ContextButtonOptions();
        public System.Drawing.Color FocusBorderColor { get; set; }
        public object HtmlImages { get; set; }
        /// <summary>The HTML template of the tiles (kept; the stand-in grid shows the rows as lines).</summary>
        public DevExpress.Utils.Html.HtmlTemplate TileHtmlTemplate { get; } = new DevExpress.Utils.Html.HtmlTemplate();
        /// <summary>The row at a point, as a tile hit (the tile's element bounds are not laid out by the stand-in).</summary>
        public new ViewInfo.TileViewHitInfo CalcHitInfo(System.Drawing.Point pt)
        {
            var h = base.CalcHitInfo(pt);
            return new ViewInfo.TileViewHitInfo { HitPoint = h.HitPoint, RowHandle = h.RowHandle, HitTest = h.HitTest, ItemInfo = h.RowHandle >= 0 ? new ViewInfo.TileViewItemInfo() : null };
        }
        /// <summary>The kanban group whose GroupValue equals the value, or null.</summary>
        public KanbanGroup GetKanbanGroupByValue(object value)
        {
            foreach (KanbanGroup g in OptionsKanban.Groups) if (Equals(g.GroupValue, value)) return g;
            return null;
        }
        /// <summary>The number of rows whose group column value is the group's GroupValue.</summary>
        public int GetChildRowCount(KanbanGroup group)
        {
            if (group == null) return 0;
            var col = ColumnSet.GroupColumn;
            int n = 0;
            for (int i = 0; i < RowCount; i++) if (col != null && Equals(GetRowCellValue(i, col), group.GroupValue)) n++;
            return n;
        }
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public event EventHandler<TileViewItemClickEventArgs> ItemClick;
        public event EventHandler<TileViewItemClickEventArgs> ItemDoubleClick;
        public event EventHandler<TileViewItemClickEventArgs> ItemRightClick;
        public event EventHandler<TileViewItemCustomizeEventArgs> ItemCustomize;
        /// <summary>Context buttons and item templates are not drawn; handlers are kept.</summary>
        public event EventHandler<ContextItemClickEventArgs> ContextButtonClick;
        public event EventHandler<TileViewContextButtonCustomizeEventArgs> ContextButtonCustomize;
        public event EventHandler<TileViewCustomItemTemplateEventArgs> CustomItemTemplate;
        /// <summary>Kanban dragging and group buttons are not rebuilt; handlers are kept.</summary>
        public event EventHandler<ItemDragEventArgs> ItemDrag;
        public event EventHandler<BeforeItemDropEventArgs> BeforeItemDrop;
        public event EventHandler<ItemDropEventArgs> ItemDrop;
        public event EventHandler<GroupFooterButtonClickEventArgs> GroupFooterButtonClick;
        public event EventHandler<GroupHeaderContextButtonClickEventArgs> GroupHeaderContextButtonClick;
    }
}
