// Stand-in for the DevExpress library: DevExpress.Skins.SkinElement.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public class SkinElement
    {
        public SkinElement(string name) { ElementName = name; }
        public string ElementName { get; }
        public SkinColor Color { get; } = new SkinColor();
        public SkinProperties Properties { get; } = new SkinProperties();
    }
}
