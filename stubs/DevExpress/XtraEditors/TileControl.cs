// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileControl.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>Shows the visible tiles of its groups as buttons; a click raises ItemClick (and checks the tile when ItemCheckMode allows it).</summary>
    public class TileControl : FlowLayoutPanel, ITileControl
    {
        readonly Dictionary<Button, TileItem> shown = new Dictionary<Button, TileItem>();
        public TileControl() { Groups = new TileGroupCollection(this); AutoScroll = true; }

        public TileGroupCollection Groups { get; }
        public TileItemCheckMode ItemCheckMode { get; set; }
        public int MaxId { get; set; }
        public List<TileItem> DeserializedItems { get; } = new List<TileItem>();
        public event TileItemClickEventHandler ItemClick;
        public event TileItemClickEventHandler ItemDoubleClick;

        public void OnPropertiesChanged()
        {
            SuspendLayout();
            Controls.Clear();
            shown.Clear();
            foreach (TileGroup g in Groups)
                if (g.Visible)
                    foreach (TileItem item in g.Items)
                    {
                        if (!item.Visible) continue;
                        var b = new Button { Size = new Size(item.ItemSize == TileItemSize.Wide || item.ItemSize == TileItemSize.Large ? 240 : 120, 120), Enabled = item.Enabled };
                        var lines = new List<string>();
                        foreach (TileItemElement el in item.Elements) lines.Add(el.Text);
                        b.Text = (item.Checked ? "\u2713 " : "") + string.Join("\n", lines);
                        if (!item.AppearanceItem.Normal.BackColor.IsEmpty) b.BackColor = item.AppearanceItem.Normal.BackColor;
                        b.Click += (s, e) => OnItemClick(item);
                        b.DoubleClick += (s, e) => ItemDoubleClick?.Invoke(this, new TileItemEventArgs(item));
                        shown[b] = item;
                        Controls.Add(b);
                    }
            ResumeLayout();
        }

        /// <summary>What a click on a tile does.</summary>
        public void OnItemClick(TileItem item)
        {
            if (ItemCheckMode != TileItemCheckMode.None) item.Checked = ItemCheckMode == TileItemCheckMode.Single || !item.Checked;
            ItemClick?.Invoke(this, new TileItemEventArgs(item));
        }
    }
}
