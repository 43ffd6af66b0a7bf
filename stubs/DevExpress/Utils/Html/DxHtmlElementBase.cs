// Stand-in for the DevExpress library: DevExpress.Utils.Html.DxHtmlElementBase.
namespace DevExpress.Utils.Html
{
    /// <summary>An element of an HTML template, known by its id.</summary>
    public class DxHtmlElementBase
    {
        public DxHtmlElementBase(string id) { Id = id; }
        public string Id { get; }
    }
}
