// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.GridBand.
using System.Collections.Generic;

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    /// <summary>A header band over columns of a banded view.</summary>
    public class GridBand
    {
        public string Name { get; set; } = "";
        public string Caption { get; set; } = "";
        public int VisibleIndex { get; set; }
        public bool Visible { get; set; } = true;
        public int Width { get; set; } = 75;
        public int MinWidth { get; set; }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public object Tag { get; set; }
        /// <summary>Whether the band stays at a side when scrolled; kept, not drawn.</summary>
        public DevExpress.XtraGrid.Columns.FixedStyle Fixed { get; set; }
        public DevExpress.Utils.AppearanceObject AppearanceHeader { get; } = new DevExpress.Utils.AppearanceObject();
        public GridBandCollection Children { get; } = new GridBandCollection();
        /// <summary>The columns whose OwnerBand this band is.</summary>
        public GridBandColumnCollection Columns { get; } = new GridBandColumnCollection();
    }
}
