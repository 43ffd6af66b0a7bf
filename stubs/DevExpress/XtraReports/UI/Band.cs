// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.Band.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class Band : XRControl
    {
        public Band() { HeightF = 100f; }
        public PageBreak PageBreak { get; set; }
        public bool RepeatEveryPage { get; set; }
        public int Level { get; set; }
        public bool PrintAtBottom { get; set; }
        public BandKind BandKind
        {
            get
            {
                // A band type not tested in this chain, SubBand among them, gives BandKind.None
                // here; in DevExpress each band class reports its own kind.
                return this is DetailBand ? BandKind.Detail : this is ReportHeaderBand ? BandKind.ReportHeader : this is ReportFooterBand ? BandKind.ReportFooter
                    : this is PageHeaderBand ? BandKind.PageHeader : this is PageFooterBand ? BandKind.PageFooter : this is GroupHeaderBand ? BandKind.GroupHeader
                    : this is GroupFooterBand ? BandKind.GroupFooter : this is TopMarginBand ? BandKind.TopMargin : this is BottomMarginBand ? BandKind.BottomMargin
                    : this is DetailReportBand ? BandKind.DetailReport : BandKind.None;
            }
        }
    }
}
