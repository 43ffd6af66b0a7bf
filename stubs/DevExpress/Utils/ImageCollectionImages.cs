// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollectionImages.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageCollectionImages : System.Collections.Generic.List<Image>
    {
        readonly System.Collections.Generic.Dictionary<int, string> keys = new System.Collections.Generic.Dictionary<int, string>();
        public void SetKeyName(int index, string name) { keys[index] = name; }
        /// <summary>The key names by image index ("" for an image without one).</summary>
        public System.Collections.Generic.List<string> Keys
        {
            get { var l = new System.Collections.Generic.List<string>(); for (int i = 0; i < Count; i++) l.Add(keys.TryGetValue(i, out string k) ? k : ""); return l; }
        }
        public void Add(Image image, string key) { Add(image); SetKeyName(Count - 1, key); }
        public new void Clear() { base.Clear(); keys.Clear(); }
        public Image this[string name] { get { foreach (var k in keys) if (k.Value == name && k.Key < Count) return this[k.Key]; return null; } }
    }
}
