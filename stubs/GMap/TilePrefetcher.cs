// Stand-in for GMap.NET: TilePrefetcher. Loads every tile of an area at one zoom into the tile cache (here from the
// local tile folder, see GMaps.GetTile) and can report how many it found.
using System;
using System.Windows.Forms;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;

namespace GMap.NET
{
    public class TilePrefetcher : Form
    {
        public GMapOverlay Overlay { get; set; }
        public bool Shuffle { get; set; }
        public bool ShowCompleteMessage { get; set; }

        /// <summary>Reads the tiles covering area at zoom; returns how many were found.</summary>
        public int Start(RectLatLng area, int zoom, GMapProvider provider, int sleep, int retry)
        {
            double[] a = MercatorProjection.ToPixel(new PointLatLng(area.Top, area.Left), zoom);
            double[] b = MercatorProjection.ToPixel(new PointLatLng(area.Bottom, area.Right), zoom);
            int ts = MercatorProjection.TileSize, found = 0, all = 0;
            for (long x = (long)(a[0] / ts); x <= (long)(b[0] / ts); x++)
                for (long y = (long)(a[1] / ts); y <= (long)(b[1] / ts); y++)
                {
                    all++;
                    if (GMaps.Instance.GetTile(provider, zoom, x, y) != null) found++;
                }
            if (ShowCompleteMessage) MessageBox.Show(Owner, found + " / " + all, Text);
            return found;
        }
    }
}
