/*
 * Paints the property grid swatch for chart range control colors, normally as a solid fill of the
 * color. The default Color of a view and the default MarkerColor of a line view are instead drawn
 * as a six-tile sample of fixed colors. Values that are not Color are painted by the base
 * UITypeEditor.
 */
namespace DevExpress.XtraEditors.Native;

using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;

public class ChartRangeControlClientTemplatedColorTypeEditor : UITypeEditor {
    private void DrawPaletteSimulation(Graphics gr, Rectangle bounds) {
        Color[] colorSet = new Color[] {
            Color.FromArgb(241, 97, 86),
            Color.FromArgb(252, 232, 86),
            Color.FromArgb(215, 74, 255),
            Color.FromArgb(119, 224, 121),
            Color.FromArgb(80, 142, 224),
            Color.FromArgb(53, 185, 193)
        };
        // The bounds are split into three columns and two rows, and the last column takes the
        // remaining width. For example, a 20 by 13 swatch gives w = 6, h = 6 and a last column 8
        // wide.
        int w = (int)Math.Floor((double)bounds.Width / 3);
        int h = (int)Math.Floor((double)bounds.Height / 2);
        int i = 0;
        // Fills the left two columns one column at a time with colors 0 to 3. The next loop uses
        // colors 4 and 5, so i never wraps past the six colors.
        for(int x = 0; x < 2; x++) {
            for(int y = 0; y < 2; y++) {
                var rect = new Rectangle(bounds.X + x * w, bounds.Y + y * h, w, h);
                using(var sb = new SolidBrush(colorSet[i++ % colorSet.Length]))
                    gr.FillRectangle(sb, rect);
            }
        }
        for(int j = 0; j < 2; j++) {
            var rect = new Rectangle(bounds.X + w * 2, bounds.Y + h * j, bounds.Width - w * 2, h);
            using(var sb = new SolidBrush(colorSet[i++ % colorSet.Length]))
                gr.FillRectangle(sb, rect);
        }
    }
    public override bool GetPaintValueSupported(ITypeDescriptorContext context) {
        return true;
    }
    public override void PaintValue(PaintValueEventArgs e) {
        string propertyName = e.Context?.PropertyDescriptor?.Name;
        if(e.Value is Color) {
            var value = (Color)e.Value;
            // Defaults are matched by property name as well as value, so another Color property
            // that happens to equal a default is still painted solid.
            if(propertyName == nameof(ChartRangeControlClientView.Color) && value == ChartRangeControlClientView.DefaultColor) {
                DrawPaletteSimulation(e.Graphics, e.Bounds);
                return;
            }
            if(propertyName == nameof(LineChartRangeControlClientView.MarkerColor) && value == LineChartRangeControlClientView.DefaultMarkerColor) {
                DrawPaletteSimulation(e.Graphics, e.Bounds);
                return;
            }
            using(Brush brush = new SolidBrush(value))
                e.Graphics.FillRectangle(brush, e.Bounds);
            return;
        }
        base.PaintValue(e);
    }
}
