// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemElementImageOptions.

namespace DevExpress.XtraEditors
{
    public class TileItemElementImageOptions
    {
        public System.Drawing.Image Image { get; set; }
        public TileItemContentAlignment ImageAlignment { get; set; }
        public TileItemImageScaleMode ImageScaleMode { get; set; }
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        public System.Drawing.Size SvgImageSize { get; set; }
        public TileControlImageToTextAlignment ImageToTextAlignment { get; set; }
        public int ImageToTextIndent { get; set; }
    }
}
