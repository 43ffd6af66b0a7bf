// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.DetailBand.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class DetailBand : Band { public GroupFieldCollection SortFields { get; } = new GroupFieldCollection(); }
}
