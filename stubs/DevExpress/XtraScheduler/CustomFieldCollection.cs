// Stand-in for the DevExpress library: DevExpress.XtraScheduler.CustomFieldCollection.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The custom field values by name; an unknown name reads as Nothing.</summary>
    public class CustomFieldCollection
    {
        readonly System.Collections.Generic.Dictionary<string, object> values = new System.Collections.Generic.Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        public object this[string name] { get { object v; return values.TryGetValue(name, out v) ? v : null; } set { values[name] = value; } }
        public System.Collections.Generic.IEnumerable<string> Names { get { return values.Keys; } }
    }
}
