// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItem.
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.XtraEditors
{
    /// <summary>A tile: its text is the text of its elements; Checked follows the control's ItemCheckMode.</summary>
    public class TileItem : Component
    {
        bool isChecked;
        public int Id { get; set; }
        public string Name { get; set; } = "";
        public TileItemSize ItemSize { get; set; }
        public TileItemAppearances AppearanceItem { get; } = new TileItemAppearances();
        public List<TileItemElement> Elements { get; } = new List<TileItemElement>();
        public object Tag { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public TileGroup Group { get; internal set; }
        public event EventHandler CheckedChanged;

        public string Text
        {
            get { return Elements.Count > 0 ? Elements[0].Text : ""; }
            set { if (Elements.Count == 0) Elements.Add(new TileItemElement()); Elements[0].Text = value; }
        }

        public bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                if (value && Group?.Control is TileControl tc && tc.ItemCheckMode == TileItemCheckMode.Single)
                    foreach (TileGroup g in tc.Groups)
                        foreach (TileItem other in g.Items)
                            if (other != this) other.Checked = false;
                CheckedChanged?.Invoke(this, EventArgs.Empty);
                (Group?.Control as TileControl)?.OnPropertiesChanged();
            }
        }
    }
}
