// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.QueryItemTemplateEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>Asks for the HTML template of a row's item.</summary>
    public class QueryItemTemplateEventArgs : ItemsViewRowEventArgs
    {
        public QueryItemTemplateEventArgs(int rowHandle, object row, DevExpress.Utils.Html.HtmlTemplate template) : base(rowHandle, row) { Template = template; }
        public DevExpress.Utils.Html.HtmlTemplate Template { get; }
    }
}
