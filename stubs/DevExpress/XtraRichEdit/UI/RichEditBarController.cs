// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.RichEditBarController.
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.XtraBars;

namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>Ties the rich edit bar items to their control.</summary>
    public class RichEditBarController : Component, ISupportInitialize
    {
        public RichEditBarController() { }
        public RichEditBarController(IContainer container) { container?.Add(this); }
        public List<BarItem> BarItems { get; } = new List<BarItem>();
        public RichEditControl Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
