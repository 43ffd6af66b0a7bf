/*
 * Declares a color picker tab that holds a selected color, links to a parent form, applies
 * properties and has paired calls to subscribe and unsubscribe contextual events.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    public interface IColorPickerTab {
        System.Drawing.Color SelectedColor { get; set; }
        void SetParentForm(FrmColorPicker form);
        void ApplyProperties();
        void SubscribeOnContextualEvents();
        void UnsubscribeOnContextualEvents();
        SuperToolTipManagerBase SuperTipManager { get; }
    }
}
