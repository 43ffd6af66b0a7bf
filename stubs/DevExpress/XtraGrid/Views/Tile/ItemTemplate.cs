// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ItemTemplate.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A named tile template.</summary>
    public class ItemTemplate
    {
        public string Name { get; set; } = "";
        public System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableRowDefinition> Rows { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableRowDefinition>();
        public System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableColumnDefinition> Columns { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableColumnDefinition>();
        public System.Collections.Generic.List<TileViewItemElement> Elements { get; } = new System.Collections.Generic.List<TileViewItemElement>();
        public System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableSpan> Spans { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.TableLayout.TableSpan>();
    }
}
