// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.OptionsLayoutGrid.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class OptionsLayoutGrid : DevExpress.Utils.OptionsLayoutBase
    {
        /// <summary>
        /// The stub's GridView reads only Columns.StoreLayout and StoreFormatRules, so these flags
        /// change no saved layout, unlike DevExpress.
        /// </summary>
        public bool StoreAllOptions { get; set; }
        public bool StoreAppearance { get; set; }
        public bool StoreDataSettings { get; set; } = true;
        public bool StoreVisualOptions { get; set; } = true;
        public bool StoreFormatRules { get; set; } = true;
        public OptionsColumnLayout Columns { get; } = new OptionsColumnLayout();
    }
}
