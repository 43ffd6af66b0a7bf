// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.DocumentFormat.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit
{
    public enum DocumentFormat { Undefined, PlainText, Rtf, Html, OpenXml, Doc, OpenDocument, Mht, WordML }
}
