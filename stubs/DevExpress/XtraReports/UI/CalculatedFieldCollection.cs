// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.CalculatedFieldCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class CalculatedFieldCollection : System.Collections.ObjectModel.Collection<CalculatedField>
    {
        public void AddRange(CalculatedField[] items) { foreach (var c in items) Add(c); }
    }
}
