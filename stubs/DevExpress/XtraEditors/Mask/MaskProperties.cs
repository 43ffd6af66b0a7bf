// Stand-in for the DevExpress library: DevExpress.XtraEditors.Mask.MaskProperties.
namespace DevExpress.XtraEditors.Mask
{
    public class MaskProperties
    {
        public string EditMask { get; set; } = "";
        public DevExpress.XtraEditors.Mask.MaskType MaskType { get; set; }
        public bool UseMaskAsDisplayFormat { get; set; }
    }
}
