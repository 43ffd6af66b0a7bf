// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridViewAppearances.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>The view's appearances; enumerating gives each of them.</summary>
    public class GridViewAppearances : System.Collections.IEnumerable
    {
        public DevExpress.Utils.AppearanceObject Row { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject HeaderPanel { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject FocusedRow { get; } = new DevExpress.Utils.AppearanceObject();
        public System.Collections.IEnumerator GetEnumerator()
        {
            foreach (var p in GetType().GetProperties())
                if (p.PropertyType == typeof(DevExpress.Utils.AppearanceObject)) yield return p.GetValue(this);
        }
    }
}
