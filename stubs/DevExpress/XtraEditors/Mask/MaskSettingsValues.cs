// Stand-in for the DevExpress library: DevExpress.XtraEditors.Mask.MaskSettingsValues.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Mask
{
    public class MaskSettingsValues
    {
        readonly System.Collections.Generic.Dictionary<string, object> values = new System.Collections.Generic.Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        /// <summary>Stores a mask setting ("mask", "MaskManagerType", "useAdvancingCaret", ...).</summary>
        public void Set(string name, object value) { values[name] = value; Changed?.Invoke(name, value); }
        /// <summary>Told of each setting stored, by the editor whose text the mask governs.</summary>
        internal Action<string, object> Changed;
        public object Get(string name) { object v; return values.TryGetValue(name, out v) ? v : null; }
        public T Get<T>(string name, T defaultValue) { object v; return values.TryGetValue(name, out v) && v is T ? (T)v : defaultValue; }
    }
}
