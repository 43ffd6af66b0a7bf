// Stand-in for the DevExpress library: DevExpress.XtraReports.Parameters.ParameterCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Parameters
{
    public class ParameterCollection : System.Collections.ObjectModel.Collection<Parameter>
    {
        public void AddRange(Parameter[] items) { foreach (var p in items) Add(p); }
        public Parameter this[string name] { get { foreach (var p in this) if (string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase)) return p; return null; } }
    }
}
