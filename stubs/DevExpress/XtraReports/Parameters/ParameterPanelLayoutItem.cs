// Stand-in for the DevExpress library: DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Parameters
{
    public abstract class ParameterPanelLayoutItem { }
}
