// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridViewAppearances.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Holds only Row, HeaderPanel and FocusedRow; DevExpress also has EvenRow, OddRow, GroupRow,
    /// FooterPanel and others.
    /// </summary>
    public class GridViewAppearances : System.Collections.Generic.IEnumerable<DevExpress.Utils.AppearanceObject>
    {
        public DevExpress.Utils.AppearanceObject Row { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject HeaderPanel { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject FocusedRow { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>The appearances, for a loop over all of them.</summary>
        public System.Collections.Generic.IEnumerator<DevExpress.Utils.AppearanceObject> GetEnumerator() { yield return Row; yield return HeaderPanel; yield return FocusedRow; }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
