// Stand-in for the DevExpress library: DevExpress.Utils.Html.Internal.CssVisibility.
namespace DevExpress.Utils.Html.Internal
{
    public enum CssVisibility
    {
        Visible, Hidden, Collapse
    }
}
