// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ImageListBoxItem.
using System.Drawing;

namespace DevExpress.XtraEditors.Controls
{
    public class ImageListBoxItem
    {
        public ImageListBoxItem(object value, string description, int imageIndex, object tag, Image image)
        { Value = value; Description = description; ImageIndex = imageIndex; Tag = tag; Image = image; }
        public object Value { get; set; }
        public string Description { get; set; }
        public int ImageIndex { get; set; }
        public object Tag { get; set; }
        public Image Image { get; set; }
        public override string ToString() { return Description ?? (Value == null ? "" : Value.ToString()); }
    }
}
