// Stand-in for the DevExpress library: DevExpress.Skins.Skin.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public class Skin
    {
        readonly System.Collections.Generic.Dictionary<string, SkinElement> elements = new System.Collections.Generic.Dictionary<string, SkinElement>();
        public string Name { get; set; } = "";
        public SkinColors Colors { get; } = new SkinColors();
        /// <summary>The element of this name (made on first use).</summary>
        public SkinElement this[string name]
        {
            get { SkinElement e; if (!elements.TryGetValue(name, out e)) elements[name] = e = new SkinElement(name); return e; }
        }
    }
}
