// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.OptionsColumnLayout.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class OptionsColumnLayout
    {
        /// <summary>Whether a saved layout holds the columns' position, width and visibility.</summary>
        public bool StoreLayout { get; set; } = true;
        public bool StoreAllOptions { get; set; }
    }
}
