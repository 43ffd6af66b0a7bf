// Stand-in for the DevExpress library: DevExpress.Skins.SkinProductId.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public enum SkinProductId
    {
        Common, Editors, Bars, Grid, Ribbon, Docking, Navigation, Form
    }
}
