// Stand-in for the DevExpress library: DevExpress.Utils.Html.HtmlTemplateCollection.
using System.Collections.ObjectModel;

namespace DevExpress.Utils.Html
{
    public class HtmlTemplateCollection : Collection<HtmlTemplate>
    {
    }
}
