// Stand-in for the DevExpress library: DevExpress.XtraReports.Parameters.ParameterLayoutItem.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Parameters
{
    public class ParameterLayoutItem : ParameterPanelLayoutItem
    {
        public ParameterLayoutItem(Parameter parameter, Orientation labelOrientation) { Parameter = parameter; LabelOrientation = labelOrientation; }
        public Parameter Parameter { get; }
        public Orientation LabelOrientation { get; set; }
    }
}
