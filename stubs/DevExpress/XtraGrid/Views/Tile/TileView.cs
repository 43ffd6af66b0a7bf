// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileView.
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.Utils;
using DevExpress.XtraEditors.TableLayout;

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A view that shows each row as a tile of its template; the stand-in grid shows the rows as lines, in the kanban
    /// layout as tiles in a column for each kanban group. A click on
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
        /// <summary>The row at a point, as a tile hit (the tile's element bounds are not laid out by the stand-in); on a kanban
        /// board also the day column (group) at the point and whether it is its caption.</summary>
        public new ViewInfo.TileViewHitInfo CalcHitInfo(System.Drawing.Point pt)
        {
            if (IsKanban)
            {
                var k = new ViewInfo.TileViewHitInfo { HitPoint = pt, RowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle };
                for (int i = 0; i < OptionsKanban.Groups.Count; i++)
                {
                    var column = GroupBounds(i);
                    if (!column.Contains(pt)) continue;
                    var group = OptionsKanban.Groups[i];
                    k.GroupInfo = new ViewInfo.TileViewGroupInfo { Group = new TileViewGroup(group.GroupValue) { KanbanGroup = group } };
                    k.InGroupCaption = pt.Y < KanbanHeaderHeight;
                    foreach (var t in GroupTiles(i)) if (t.Value.Contains(pt)) { k.RowHandle = t.Key; k.ItemInfo = new ViewInfo.TileViewItemInfo(); }
                }
                return k;
            }
            var h = base.CalcHitInfo(pt);
            return new ViewInfo.TileViewHitInfo { HitPoint = h.HitPoint, RowHandle = h.RowHandle, HitTest = h.HitTest, ItemInfo = h.RowHandle >= 0 ? new ViewInfo.TileViewItemInfo() : null };
        }

        // The kanban board: a column for each of OptionsKanban.Groups (IndentBetweenGroups apart, sharing the grid's width),
        // its caption on top and below it the tiles of the rows whose group column holds the group's value.
        internal bool IsKanban { get { return OptionsTiles.LayoutMode == TileViewLayoutMode.Kanban && OptionsKanban.Groups.Count > 0 && GridControl != null; } }
        int KanbanHeaderHeight { get { return GridControl.Font.Height * 2 + OptionsTiles.GroupTextPadding.Vertical; } }
        System.Drawing.Rectangle GroupBounds(int index)
        {
            int n = OptionsKanban.Groups.Count, gap = OptionsTiles.IndentBetweenGroups;
            var client = GridControl.ClientSize;
            int width = Math.Max(1, (client.Width - gap * (n - 1)) / n);
            return new System.Drawing.Rectangle(index * (width + gap), 0, width, client.Height);
        }
        List<KeyValuePair<int, System.Drawing.Rectangle>> GroupTiles(int index)
        {
            var tiles = new List<KeyValuePair<int, System.Drawing.Rectangle>>();
            var column = GroupBounds(index);
            var col = ColumnSet.GroupColumn;
            int gap = Math.Max(2, OptionsTiles.IndentBetweenItems), height = OptionsTiles.ItemSize.Height > 0 ? OptionsTiles.ItemSize.Height : GridControl.Font.Height * 4;
            int y = KanbanHeaderHeight + gap;
            for (int row = 0; row < RowCount; row++)
            {
                if (col == null || !Equals(GetRowCellValue(row, col), OptionsKanban.Groups[index].GroupValue)) continue;
                tiles.Add(new KeyValuePair<int, System.Drawing.Rectangle>(row, new System.Drawing.Rectangle(column.X + gap, y, column.Width - 2 * gap, height)));
                y += height + gap;
            }
            return tiles;
        }
        /// <summary>The tile of a row as the handlers make it: its template (CustomItemTemplate), its texts (ItemCustomize).</summary>
        TileViewItem Tile(int row)
        {
            var e = new TileViewCustomItemTemplateEventArgs(row, Templates, null);
            CustomItemTemplate?.Invoke(this, e);
            var item = new TileViewItem(row, e.Template);
            if (e.Template == null) item.Elements.AddRange(TileTemplate);
            ItemCustomize?.Invoke(this, new TileViewItemCustomizeEventArgs(item));
            return item;
        }
        static string PlainText(string markup)
        {
            return System.Text.RegularExpressions.Regex.Replace((markup ?? "").Replace("<br>", "\n"), "<[^>]*>", "");
        }
        /// <summary>Draws the kanban board on the grid.</summary>
        internal void DrawKanban(System.Drawing.Graphics g)
        {
            var font = GridControl.Font;
            for (int i = 0; i < OptionsKanban.Groups.Count; i++)
            {
                var column = GroupBounds(i);
                g.FillRectangle(System.Drawing.SystemBrushes.ControlLight, column);
                var caption = new System.Drawing.Rectangle(column.X + 4, 0, column.Width - 8, KanbanHeaderHeight);
                System.Windows.Forms.TextRenderer.DrawText(g, OptionsKanban.Groups[i].Caption, font, caption, System.Drawing.SystemColors.ControlText,
                    System.Windows.Forms.TextFormatFlags.VerticalCenter | System.Windows.Forms.TextFormatFlags.EndEllipsis);
                foreach (var t in GroupTiles(i))
                {
                    var item = Tile(t.Key);
                    var back = item.AppearanceItem.Normal.BackColor;
                    using (var b = new System.Drawing.SolidBrush(back.IsEmpty ? System.Drawing.SystemColors.Window : back)) g.FillRectangle(b, t.Value);
                    g.DrawRectangle(t.Key == FocusedRowHandle ? System.Drawing.SystemPens.Highlight : System.Drawing.SystemPens.ControlDark, t.Value);
                    var text = string.Join("\n", item.Elements.Where(e => !string.IsNullOrEmpty(e.Text)).Select(e => PlainText(e.Text)));
                    System.Windows.Forms.TextRenderer.DrawText(g, text, font, System.Drawing.Rectangle.Inflate(t.Value, -4, -4), System.Drawing.SystemColors.ControlText,
                        System.Windows.Forms.TextFormatFlags.WordBreak | System.Windows.Forms.TextFormatFlags.EndEllipsis);
                }
            }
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
