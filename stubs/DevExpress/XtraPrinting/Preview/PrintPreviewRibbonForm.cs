// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm.
using System;
using System.Windows.Forms;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.XtraPrinting.Preview
{
    /// <summary>The preview window: the document's lines in a read-only text box under a ribbon.</summary>
    public class PrintPreviewRibbonForm : RibbonForm
    {
        public PrintPreviewRibbonForm()
        {
            Text = "Preview";
            RibbonControl = new RibbonControl();
            Ribbon = RibbonControl;
            Controls.Add(Box);
            Controls.Add(RibbonControl);
        }
        internal readonly TextBox Box = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill, WordWrap = false };
        public RibbonControl RibbonControl { get; }
        public DevExpress.Utils.DefaultBoolean AllowFormGlass { get; set; }
    }
}
