// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.ItemsView.
using System;

namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>A grid view that shows each row as an item of an HTML template, not as columns. The stand-in grid shows
    /// the rows as lines; QueryItemTemplate fills a row's template when the row is clicked, and a click raises
    /// ElementMouseClick with the template's root element.</summary>
    public class ItemsView : DevExpress.XtraGrid.Views.Base.ColumnView
    {
        public ItemsView()
        {
            MouseUp += (s, e) =>
            {
                int row = FocusedRowHandle;
                if (!IsValidRowHandle(row)) return;
                var template = new DevExpress.Utils.Html.HtmlTemplate();
                template.Assign(HtmlTemplate);
                QueryItemTemplate?.Invoke(this, new QueryItemTemplateEventArgs(row, GetRow(row), template));
                ElementMouseClick?.Invoke(this, new ItemsViewHtmlElementMouseEventArgs(new DevExpress.Utils.Html.DxHtmlElementBase(""), row, GetRow(row), e));
            };
        }
        public DevExpress.Utils.Html.HtmlTemplate HtmlTemplate { get; } = new DevExpress.Utils.Html.HtmlTemplate();
        public DevExpress.Utils.Html.HtmlTemplate EmptyViewHtmlTemplate { get; } = new DevExpress.Utils.Html.HtmlTemplate();
        public object HtmlImages { get; set; }
        public ItemsViewOptionsSelection OptionsSelection { get; } = new ItemsViewOptionsSelection();
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        /// <summary>Text selection in items is the renderer's part: nothing is selected.</summary>
        public string SelectedText => "";
        public object GetFocusedRow() { return GetRow(FocusedRowHandle); }
        public event EventHandler<QueryItemTemplateEventArgs> QueryItemTemplate;
        public event EventHandler<ItemsViewHtmlElementMouseEventArgs> ElementMouseClick;
        public event EventHandler<CustomizeItemArgs> CustomizeItem;
        public event EventHandler TopRowPixelChanged;
    }
}
