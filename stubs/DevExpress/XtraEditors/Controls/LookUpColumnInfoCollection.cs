// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection.
using System;
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>The popup columns of a lookup editor; a change of a column raises CollectionChanged.</summary>
    public class LookUpColumnInfoCollection : Collection<LookUpColumnInfo>
    {
        readonly object ownerControl;
        public LookUpColumnInfoCollection() { }
        public LookUpColumnInfoCollection(object ownerControl) { this.ownerControl = ownerControl; }
        public event EventHandler CollectionChanged;
        public LookUpColumnInfo this[string fieldName] { get { return this.FirstOrDefault(c => c.FieldName == fieldName); } }
        public int VisibleCount { get { return this.Count(c => c.Visible); } }
        public void AddRange(LookUpColumnInfo[] columns) { foreach (var c in columns) Add(c); }
        protected override void InsertItem(int index, LookUpColumnInfo item) { item.Owner = this; base.InsertItem(index, item); OnItemChanged(item); }
        protected override void SetItem(int index, LookUpColumnInfo item) { item.Owner = this; base.SetItem(index, item); OnItemChanged(item); }
        protected override void RemoveItem(int index) { this[index].Owner = null; base.RemoveItem(index); OnItemChanged(null); }
        protected override void ClearItems() { foreach (var c in this) c.Owner = null; base.ClearItems(); OnItemChanged(null); }
        internal void OnItemChanged(LookUpColumnInfo column) { CollectionChanged?.Invoke(this, EventArgs.Empty); }
        internal object GetOwnerControl() { return ownerControl; }
    }
}
