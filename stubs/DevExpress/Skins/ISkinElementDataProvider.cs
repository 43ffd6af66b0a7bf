// Stand-in for the DevExpress library: DevExpress.Skins.ISkinElementDataProvider.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public interface ISkinElementDataProvider
    {
        SkinProductId ProductId { get; }
        string ElementName { get; }
    }
}
