// Stand-in for the DevExpress library: DevExpress.XtraEditors.CheckedListBoxControl.
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    /// <summary>A checked list box over CheckedListBoxItem items or a data source (DisplayMember/ValueMember).</summary>
    public class CheckedListBoxControl : CheckedListBox, System.ComponentModel.ISupportInitialize
    {
        public new event DevExpress.XtraEditors.Controls.ItemCheckEventHandler ItemCheck;
        public event ItemCheckingEventHandler ItemChecking;
        public void BeginInit() { }
        public void EndInit() { }
        public HotTrackSelectMode HotTrackSelectMode { get; set; } = HotTrackSelectMode.SelectItemOnHotTrack;
        public bool ReadOnly { get; set; }
        public string CheckMember { get; set; } = "";
        public int ItemCount { get { return Items.Count; } }
        public object GetItem(int index) { return index >= 0 && index < Items.Count ? Items[index] : null; }
        public object GetItemValue(int index)
        {
            var item = GetItem(index);
            if (item is CheckedListBoxItem c) return c.Value;
            if (item != null && !string.IsNullOrEmpty(ValueMember)) return FilterItemOnProperty(item, ValueMember);
            return item;
        }
        /// <summary>A data-bound list shows each item's CheckMember property as its tick.</summary>
        protected override void SetItemsCore(IList value)
        {
            base.SetItemsCore(value);
            if (string.IsNullOrEmpty(CheckMember)) return;
            foreach (var item in value)
                if (item is INotifyPropertyChanged n) { n.PropertyChanged -= ItemPropertyChanged; n.PropertyChanged += ItemPropertyChanged; }
            ShowItemChecks();
        }
        void ItemPropertyChanged(object sender, PropertyChangedEventArgs e) { if (!binding && e.PropertyName == CheckMember) ShowItemChecks(); }
        void ShowItemChecks()
        {
            binding = true;
            try { for (int i = 0; i < Items.Count; i++) SetItemChecked(i, true.Equals(FilterItemOnProperty(Items[i], CheckMember))); }
            finally { binding = false; }
        }
        bool binding; // ticks shown from the items or written to them are not a user's ticking
        protected override void OnItemCheck(System.Windows.Forms.ItemCheckEventArgs ice)
        {
            if (binding) { base.OnItemCheck(ice); return; }
            if (ReadOnly) { ice.NewValue = ice.CurrentValue; return; }
            if (!adding) // an item added with its check state is not a user's ticking
            {
                var e = new ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue);
                ItemChecking?.Invoke(this, e);
                if (e.Cancel) { ice.NewValue = ice.CurrentValue; return; }
                ice.NewValue = e.NewValue;
            }
            base.OnItemCheck(ice);
            if (Items[ice.Index] is CheckedListBoxItem c) c.CheckState = ice.NewValue;
            else if (DataSource != null && !string.IsNullOrEmpty(CheckMember))
            {
                binding = true;
                try { TypeDescriptor.GetProperties(Items[ice.Index])[CheckMember]?.SetValue(Items[ice.Index], ice.NewValue == CheckState.Checked); }
                finally { binding = false; }
            }
            var index = ice.Index; var state = ice.NewValue;
            BeginInvokeIfHandle(() => ItemCheck?.Invoke(this, new DevExpress.XtraEditors.Controls.ItemCheckEventArgs(index, state)));
        }
        bool adding;
        void BeginInvokeIfHandle(Action a) { if (IsHandleCreated) BeginInvoke(a); else a(); }
        protected override ListBox.ObjectCollection CreateItemCollection() { return new CheckedListBoxItemList(this); }
        public new CheckedListBoxItemList Items { get { return (CheckedListBoxItemList)base.Items; } }
        /// <summary>The items of the list; Add also takes an item with its check state.</summary>
        public class CheckedListBoxItemList : CheckedListBox.ObjectCollection
        {
            readonly CheckedListBoxControl owner;
            public CheckedListBoxItemList(CheckedListBoxControl owner) : base(owner) { this.owner = owner; }
            /// <summary>Adds an item with its check state, without raising ItemChecking.</summary>
            public new int Add(object item, CheckState check)
            {
                owner.adding = true;
                try { return base.Add(item, check); } finally { owner.adding = false; }
            }
            /// <summary>Adds an item checked or not; a list box item is always enabled, so enabled is not kept.</summary>
            public int Add(object item, CheckState check, bool enabled) { return Add(item, check); }
            /// <summary>Adds a CheckedListBoxItem of the value, checked or not.</summary>
            public new int Add(object value, bool isChecked) { return Add(new DevExpress.XtraEditors.Controls.CheckedListBoxItem(value, isChecked), isChecked ? CheckState.Checked : CheckState.Unchecked); }
            /// <summary>Adds a CheckedListBoxItem of the value and its text, checked or not.</summary>
            public int Add(object value, string description, CheckState check, bool enabled) { return Add(new DevExpress.XtraEditors.Controls.CheckedListBoxItem(value, description, check), check); }
            /// <summary>The CheckedListBoxItem of this value (null if none).</summary>
            public DevExpress.XtraEditors.Controls.CheckedListBoxItem this[string value]
            {
                get { foreach (var i in this) if (i is DevExpress.XtraEditors.Controls.CheckedListBoxItem c && Equals(c.Value, value)) return c; return null; }
            }
        }
        public int CheckedItemsCount { get { return CheckedItems.Count; } }
    }
}
