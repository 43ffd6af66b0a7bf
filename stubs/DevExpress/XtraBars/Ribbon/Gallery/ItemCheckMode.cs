// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.
namespace DevExpress.XtraBars.Ribbon.Gallery
{
    public enum ItemCheckMode { None, SingleCheck, SingleRadio, Multiple, SingleCheckInGroup, SingleRadioInGroup, MultipleInGroup }
}
