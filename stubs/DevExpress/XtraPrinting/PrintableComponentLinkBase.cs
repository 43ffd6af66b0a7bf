// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintableComponentLinkBase.
using System;
using System.Collections.Generic;

namespace DevExpress.XtraPrinting
{
    /// <summary>A link over a component: a grid (its visible columns and rows) or a rich-edit document (its text).</summary>
    public class PrintableComponentLinkBase : LinkBase
    {
        public PrintableComponentLinkBase() { }
        public PrintableComponentLinkBase(PrintingSystemBase ps) : base(ps) { }
        public object Component { get; set; }
        protected internal override IEnumerable<string> GetBodyLines()
        {
            var grid = Component as DevExpress.XtraGrid.GridControl;
            if (grid != null && grid.MainView is DevExpress.XtraGrid.Views.Base.ColumnView) return ((DevExpress.XtraGrid.Views.Base.ColumnView)grid.MainView).GetTextLines("\t");
            var rich = Component as DevExpress.XtraRichEdit.RichEditDocumentServer;
            if (rich != null) return rich.Text.Replace("\r\n", "\n").Split('\n');
            return new string[0];
        }
    }
}
