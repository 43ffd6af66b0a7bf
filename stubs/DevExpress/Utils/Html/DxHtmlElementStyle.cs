// Stand-in for the DevExpress library: DevExpress.Utils.Html.DxHtmlElementStyle.
using System.Collections.Generic;

namespace DevExpress.Utils.Html
{
    /// <summary>The CSS properties set on an element in code.</summary>
    public class DxHtmlElementStyle
    {
        public Dictionary<string, string> Properties { get; } = new Dictionary<string, string>();
        public void SetProperty(string name, string value) { Properties[name] = value; }
        public void SetBackgroundColor(string color) { SetProperty("background-color", color); }
        public void SetForeColor(string color) { SetProperty("color", color); }
        public void SetVisibility(DevExpress.Utils.Html.Internal.CssVisibility visibility) { SetProperty("visibility", visibility.ToString().ToLowerInvariant()); }
    }
}
