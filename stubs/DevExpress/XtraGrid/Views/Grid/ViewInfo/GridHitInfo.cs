// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    public class GridHitInfo
    {
        /// <summary>
        /// Here InRow counts only handles of zero or more, but in DevExpress group rows, whose
        /// handles are negative, count too.
        /// </summary>
        public bool InRow { get { return RowHandle >= 0; } }
        public bool InDataRow { get { return RowHandle >= 0; } }
        public bool InRowCell { get { return InRow && Column != null; } }
        public int RowHandle { get; set; } = DevExpress.XtraGrid.GridControl.InvalidRowHandle;
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; set; }
        public Point HitPoint { get; set; }
        public GridHitTest HitTest { get; set; }
    }
}
