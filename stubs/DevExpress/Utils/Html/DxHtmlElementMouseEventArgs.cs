// Stand-in for the DevExpress library: DevExpress.Utils.Html.DxHtmlElementMouseEventArgs.
using System;

namespace DevExpress.Utils.Html
{
    public class DxHtmlElementMouseEventArgs : EventArgs
    {
        public DxHtmlElementMouseEventArgs(DxHtmlElementBase element) { Element = element; }
        public DxHtmlElementBase Element { get; }
        public string ElementId => Element?.Id;
        /// <summary>The stand-in knows no nesting: only the element itself carries an id.</summary>
        public bool ParentHasId(string id) { return false; }
    }
}
