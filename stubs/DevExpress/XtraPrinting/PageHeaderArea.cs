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
        /// <summary>The parts that are not empty, joined by tabs, with the page-info fields filled: print date and
        /// time, user name, page number and page count ("[Seite # von #]", "[Page # of Pages #]", ...).</summary>
        internal string Line(int page, int pages)
        {
            var parts = new System.Collections.Generic.List<string>();
            foreach (var s in Content)
                if (!string.IsNullOrEmpty(s))
                    parts.Add(s.Replace("[Date Printed]", System.DateTime.Now.ToShortDateString()).Replace("[Druckdatum]", System.DateTime.Now.ToShortDateString())
                        .Replace("[Time Printed]", System.DateTime.Now.ToShortTimeString()).Replace("[Druckzeit]", System.DateTime.Now.ToShortTimeString())
                        .Replace("[User Name]", System.Environment.UserName).Replace("[Benutzername]", System.Environment.UserName)
                        .Replace("[Page # of Pages #]", "Page " + page + " of " + pages).Replace("[Seite # von #]", "Seite " + page + " von " + pages)
                        .Replace("[Page #]", page.ToString()).Replace("[Seite #]", page.ToString()).Replace("[Pages #]", pages.ToString()).Replace("[Seiten #]", pages.ToString()));
            return string.Join("\t", parts);
        }
    }
}
