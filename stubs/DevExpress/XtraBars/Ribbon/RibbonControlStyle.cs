// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonControlStyle.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    public enum RibbonControlStyle { Default, Office2007, Office2010, Office2013, MacOffice, Office2019, OfficeUniversal, TabletOffice, Office365 }
}
