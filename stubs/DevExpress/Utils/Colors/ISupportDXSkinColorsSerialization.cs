// Stand-in for the DevExpress library: DevExpress.Utils.Colors.ISupportDXSkinColorsSerialization.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Colors
{
    public interface ISupportDXSkinColorsSerialization
    {
        bool ShouldSerialize { get; }
        string[] SuppressedLocalizableProperties { get; }
    }
}
