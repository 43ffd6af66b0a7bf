// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRRichTextStreamType.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum XRRichTextStreamType { RtfText, PlainText, HtmlText, XmlText }
}
