// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.PropertyGridControl.
using System.Windows.Forms;
namespace DevExpress.XtraVerticalGrid
{
    /// <summary>A property grid over SelectedObject; an edited value raises CellValueChanged.</summary>
    public class PropertyGridControl : PropertyGrid, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }

        public PropertyGridControl() { PropertyValueChanged += (s, e) => CellValueChanged?.Invoke(this, new Events.CellValueChangedEventArgs(e.ChangedItem?.Value)); }
        public event Events.CellValueChangedEventHandler CellValueChanged;
        public int BandsInterval { get; set; }
        /// <summary>
        /// This value is only stored here and, unlike in the library, does not change the drawn
        /// border.
        /// </summary>
        public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public VGridOptionsView OptionsView { get; } = new VGridOptionsView();
    }
}
