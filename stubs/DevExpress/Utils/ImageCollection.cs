// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollection.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageCollection : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public ImageCollection() { }
        public ImageCollection(IContainer container) { container?.Add(this); }
        public Size ImageSize { get; set; } = new Size(16, 16);
        public ImageCollectionImages Images { get; } = new ImageCollectionImages();
        public DefaultBoolean IsDpiAware { get; set; }
        public void Clear() { Images.Clear(); }
        /// <summary>Loads the images of a stored image strip.</summary>
        public ImageCollectionStreamer ImageStream
        {
            get { return new ImageCollectionStreamer(Images.ToArray()); }
            set { Images.Clear(); if (value != null) Images.AddRange(value.Images); }
        }
        /// <summary>Adds an image under a key name.</summary>
        public void AddImage(System.Drawing.Image image, string name) { Images.Add(image); Images.SetKeyName(Images.Count - 1, name); }
    }
}
