// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRControlCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRControlCollection : System.Collections.ObjectModel.Collection<XRControl>
    {
        private readonly XRControl owner;
        public XRControlCollection(XRControl owner) { this.owner = owner; }
        public void AddRange(XRControl[] items) { foreach (var c in items) Add(c); }
        public XRControl this[string name] { get { foreach (var c in this) if (c.Name == name) return c; return null; } }
        protected override void InsertItem(int index, XRControl item) { item.Parent = owner; base.InsertItem(index, item); }
        protected override void RemoveItem(int index) { this[index].Parent = null; base.RemoveItem(index); }
    }
}
