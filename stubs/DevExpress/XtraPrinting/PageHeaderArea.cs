// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PageHeaderArea.
using System;

namespace DevExpress.XtraPrinting
{
    /// <summary>A page header or footer: left, centre and right text.</summary>
    public class PageHeaderArea
    {
        public System.Collections.Specialized.StringCollection Content { get; } = new System.Collections.Specialized.StringCollection();
        public System.Drawing.Font Font { get; set; } = System.Windows.Forms.Control.DefaultFont;
        public BrickAlignment LineAlignment { get; set; }
        /// <summary>The parts that are not empty, joined by tabs.</summary>
        internal string Line { get { var parts = new System.Collections.Generic.List<string>(); foreach (var s in Content) if (!string.IsNullOrEmpty(s)) parts.Add(s); return string.Join("\t", parts); } }
    }
}
