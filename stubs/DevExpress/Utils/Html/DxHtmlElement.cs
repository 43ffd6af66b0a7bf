// Stand-in for the DevExpress library: DevExpress.Utils.Html.DxHtmlElement.
using System.Collections.Generic;

namespace DevExpress.Utils.Html
{
    /// <summary>An element of a shown HTML template with its child elements; hiding or styling it is kept (nothing is drawn).</summary>
    public class DxHtmlElement : DxHtmlElementBase
    {
        public DxHtmlElement(string id) : base(id) { }
        public List<DxHtmlElement> Children { get; } = new List<DxHtmlElement>();
        /// <summary>The element that holds this one (null for the root).</summary>
        public DxHtmlElement ParentElement { get; set; }
        public bool Hidden { get; set; }
        public DxHtmlElementStyle Style { get; } = new DxHtmlElementStyle();
        /// <summary>This element or the first descendant with the id, else Nothing.</summary>
        public DxHtmlElement FindElementById(string id)
        {
            if (Id == id) return this;
            foreach (var c in Children) { var found = c.FindElementById(id); if (found != null) return found; }
            return null;
        }
    }
}
