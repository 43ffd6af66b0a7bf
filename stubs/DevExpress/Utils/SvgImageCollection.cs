// Stand-in for the DevExpress library: DevExpress.Utils.SvgImageCollection (SVG images by name; an image of the
// designer's gallery assembly is read from that assembly's resources when it is loadable, else it stays blank).
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Svg;

namespace DevExpress.Utils
{
    public class SvgImageCollection : ImageCollection<SvgImage, SvgImageInfo>, ISupportInitialize
    {
        readonly List<string> keys = new List<string>();
        readonly List<SvgImage> images = new List<SvgImage>();
        public SvgImageCollection() { }
        public SvgImageCollection(IContainer container) { container?.Add(this); }
        public Size ImageSize { get; set; } = new Size(16, 16);
        public int Count => images.Count;
        public IList<string> Keys => keys.AsReadOnly();
        public SvgImage this[int index] => images[index];
        /// <summary>The image of that name (Nothing when there is none); setting it replaces or adds it.</summary>
        public SvgImage this[string key]
        {
            get { int i = keys.IndexOf(key); return i < 0 ? null : images[i]; }
            set { int i = keys.IndexOf(key); if (i < 0) Add(key, value); else images[i] = value; }
        }
        public int IndexOf(SvgImage image) => images.IndexOf(image);
        public bool ContainsKey(string key) => keys.Contains(key);
        public void Clear() { keys.Clear(); images.Clear(); }
        public void Add(string key, SvgImage image) { keys.Add(key); images.Add(image); }
        /// <summary>An image of the vendor's image gallery ("image://svgimages/..."), which is not had here: it stays blank.</summary>
        public void Add(string key, string galleryUri) { Add(key, new SvgImage()); }
        public override void Add(string key, string resourceName, string assemblyName)
        {
            SvgImage image = null;
            try
            {
                using (var s = System.Reflection.Assembly.Load(assemblyName).GetManifestResourceStream(resourceName))
                    if (s != null) image = new SvgImage(s);
            }
            catch (System.IO.IOException) { }
            Add(key, image ?? new SvgImage());
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
