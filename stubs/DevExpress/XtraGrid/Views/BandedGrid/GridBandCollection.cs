// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.GridBandCollection.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class GridBandCollection : Collection<GridBand>
    {
        /// <summary>The band of that name, else of that caption; Nothing if none.</summary>
        public GridBand this[string name] { get { return this.FirstOrDefault(b => b.Name == name) ?? this.FirstOrDefault(b => b.Caption == name); } }
        public GridBand AddBand(string caption) { var b = new GridBand { Caption = caption, VisibleIndex = Count }; Add(b); return b; }
        public void AddRange(GridBand[] bands) { foreach (var b in bands) Add(b); }
    }
}
