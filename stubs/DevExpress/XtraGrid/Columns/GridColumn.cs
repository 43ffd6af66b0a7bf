// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.GridColumn.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumn
    {
        public string FieldName { get; set; } = "";
        public string Name { get; set; } = "";
        public string Caption { get; set; } = "";
        public bool Visible { get; set; } = true;
        public int VisibleIndex { get; set; }
        public int Width { get; set; } = 75;
        public int GroupIndex { get; set; } = -1;
        public DevExpress.Utils.FormatInfo DisplayFormat { get; } = new DevExpress.Utils.FormatInfo();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public DevExpress.Utils.AppearanceObject AppearanceCell { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.XtraGrid.Views.Grid.GridView View { get; internal set; }
        /// <summary>Width that fits the caption and the longest cell text.</summary>
        public int GetBestWidth()
        {
            Font f = Control.DefaultFont;
            int w = TextRenderer.MeasureText(Caption ?? "", f).Width;
            if (View != null)
                for (int i = 0; i < View.RowCount; i++) w = Math.Max(w, TextRenderer.MeasureText(View.GetRowCellDisplayText(i, this), f).Width);
            return w + 12;
        }
    }
}
