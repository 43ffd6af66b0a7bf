// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.BandCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class BandCollection : System.Collections.ObjectModel.Collection<Band>
    {
        private readonly XRControl owner;
        public BandCollection(XRControl owner) { this.owner = owner; }
        public void AddRange(Band[] items) { foreach (var b in items) Add(b); }
        public Band this[string name] { get { foreach (var b in this) if (b.Name == name) return b; return null; } }
        public Band this[BandKind kind] { get { foreach (var b in this) if (b.BandKind == kind) return b; return null; } }
        public T GetBandByType<T>() where T : Band { foreach (var b in this) if (b is T) return (T)b; return null; }
        protected override void InsertItem(int index, Band item) { item.Parent = owner; base.InsertItem(index, item); }
    }
}
