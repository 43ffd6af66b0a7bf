// Stand-in for the DevExpress library: DevExpress.Skins.SkinColors.
using System.Collections.Generic;
using System.Drawing;

namespace DevExpress.Skins
{
    public class SkinColors
    {
        readonly Dictionary<string, Color> colors = new Dictionary<string, Color>();
        public Color GetColor(string name) { Color c; return colors.TryGetValue(name, out c) ? c : Color.Empty; }
        public void SetColor(string name, Color color) { colors[name] = color; }
    }
}
