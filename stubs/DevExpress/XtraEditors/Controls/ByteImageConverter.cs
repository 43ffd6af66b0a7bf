// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ByteImageConverter.
namespace DevExpress.XtraEditors.Controls
{
    /// <summary>Images to and from their bytes.</summary>
    public static class ByteImageConverter
    {
        public static byte[] ToByteArray(System.Drawing.Image image, System.Drawing.Imaging.ImageFormat format)
        {
            if (image == null) return null;
            using (var ms = new System.IO.MemoryStream()) { image.Save(ms, format); return ms.ToArray(); }
        }
        public static System.Drawing.Image FromByteArray(byte[] bytes)
        {
            if (bytes == null || bytes.Length == 0) return null;
            return System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes));
        }
    }
}
