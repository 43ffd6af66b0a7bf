// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgImage (keeps the image data, draws nothing).


namespace DevExpress.Utils.Svg
{
    public class SvgImage
    {
        public SvgImage() { }
        public SvgImage(System.IO.Stream stream) { using (var ms = new System.IO.MemoryStream()) { stream.CopyTo(ms); Data = ms.ToArray(); } }
        public byte[] Data { get; }
    }
}
