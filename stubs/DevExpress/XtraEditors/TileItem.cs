// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItem (a tile of a TileControl; its control shows it as a button).
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.XtraEditors
{
    public class TileItem : Component
    {
        private bool enabled = true;
        public TileItem() { AppearanceItem = new TileItemAppearances(); Elements = new List<TileItemElement>(); }
        public TileItemAppearances AppearanceItem { get; private set; }
        public List<TileItemElement> Elements { get; private set; }
        public int Id { get; set; }
        public bool Checked { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        /// <summary>The first element's image.</summary>
        public System.Drawing.Image Image { get { return Elements.Count > 0 ? Elements[0].Image : null; } set { if (Elements.Count == 0) Elements.Add(new TileItemElement()); Elements[0].Image = value; } }
        public void PerformItemClick() { if (Control is TileControl tc) tc.PerformItemClick(this); else OnItemClick(); }
        public TileItemSize ItemSize { get; set; }
        public int RowCount { get; set; }
        public TileGroup Group { get; internal set; }
        public ITileControl Control { get { return Group?.Control; } }
        /// <summary>The first element's text.</summary>
        public string Text { get { return Elements.Count > 0 ? Elements[0].Text : ""; } }
        public bool Enabled { get { return enabled; } set { enabled = value; Control?.OnPropertiesChanged(); } }
        public event TileItemClickEventHandler ItemClick;
        /// <summary>A click on the tile: an enabled tile raises ItemClick.</summary>
        protected internal virtual void OnItemClick()
        {
            if (enabled) ItemClick?.Invoke(this, new TileItemEventArgs { Item = this });
        }
    }
}
