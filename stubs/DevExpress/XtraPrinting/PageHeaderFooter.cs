// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PageHeaderFooter.
using System;

namespace DevExpress.XtraPrinting
{
    public class PageHeaderFooter
    {
        public PageHeaderArea Header { get; } = new PageHeaderArea();
        public PageHeaderArea Footer { get; } = new PageHeaderArea();
    }
}
