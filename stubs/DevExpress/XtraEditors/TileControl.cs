// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileControl (the visible tiles of its groups as buttons, ColumnCount a row).
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class TileControl : FlowLayoutPanel, ITileControl
    {
        public TileControl() { Groups = new TileGroupCollection(this); }
        public TileGroupCollection Groups { get; private set; }
        public int ColumnCount { get; set; }
        public Size DragSize { get; set; }
        public int MaxId { get; set; }
        public TileItemCheckMode ItemCheckMode { get; set; }
        public event TileItemClickEventHandler ItemClick;
        public event TileItemClickEventHandler ItemDoubleClick;

        private int updateCount;
        public void BeginUpdate() { updateCount++; }
        public void EndUpdate() { if (updateCount > 0) updateCount--; if (updateCount == 0) OnPropertiesChanged(); }
        /// <summary>As a click on the tile: the item's and the control's ItemClick.</summary>
        public void PerformItemClick(TileItem item) { item.OnItemClick(); if (item.Enabled) ItemClick?.Invoke(this, new TileItemEventArgs { Item = item }); }

        public void OnPropertiesChanged()
        {
            if (updateCount > 0) return;
            SuspendLayout();
            Controls.Clear();
            int columns = ColumnCount > 0 ? ColumnCount : 1;
            int width = (ClientSize.Width - columns * 8) / columns;
            foreach (TileGroup group in Groups)
            {
                if (!group.Visible) continue;
                foreach (TileItem item in group.Items)
                {
                    // Each tile becomes a button 80 pixels high and one column share wide, or 120
                    // wide when that share is 40 or less; ItemSize, RowCount and Checked are
                    // ignored here, unlike DevExpress, which sizes tiles by ItemSize.
                    var button = new Button { Text = item.Text, Name = item.Name, Enabled = item.Enabled, Width = width > 40 ? width : 120, Height = 80, Tag = item };
                    if (item.AppearanceItem.Normal.Options.UseBackColor) button.BackColor = item.AppearanceItem.Normal.BackColor;
                    if (item.Elements.Count > 0 && item.Elements[0].Image != null) { button.Image = item.Elements[0].Image; button.TextImageRelation = TextImageRelation.ImageAboveText; }
                    button.Click += (s, e) => PerformItemClick(item);
                    button.DoubleClick += (s, e) => { if (item.Enabled) ItemDoubleClick?.Invoke(this, new TileItemEventArgs { Item = item }); };
                    Controls.Add(button);
                }
            }
            ResumeLayout();
        }
    }
}
