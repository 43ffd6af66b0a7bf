// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TileNavPane.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A bar of navigation buttons.</summary>
    public class TileNavPane : Panel, ISupportInitialize
    {
        public TileNavPane() { Buttons = new TileNavButtonCollection(this); Height = 40; }
        public TileNavButtonCollection Buttons { get; }
        public TileNavCategory DefaultCategory { get; } = new TileNavCategory();
        public void BeginInit() { }
        public void EndInit() { }
    }
}
