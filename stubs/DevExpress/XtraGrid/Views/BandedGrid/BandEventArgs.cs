// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.BandEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class BandEventArgs : EventArgs
    {
        public BandEventArgs(GridBand band) { Band = band; }
        public GridBand Band { get; }
    }
}
