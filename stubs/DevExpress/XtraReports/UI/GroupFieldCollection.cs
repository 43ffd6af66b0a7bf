// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.GroupFieldCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class GroupFieldCollection : System.Collections.ObjectModel.Collection<GroupField>
    {
        public void AddRange(GroupField[] items) { foreach (var g in items) Add(g); }
    }
}
