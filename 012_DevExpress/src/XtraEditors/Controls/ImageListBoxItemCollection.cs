/*
 * Holds the items of an image list box, wrapping plain values in ImageListBoxItem on Add. Each
 * item is linked to the collection's current control and watched for changes on attach. The link
 * and the watch are removed again on detach. An item change is reported as an ItemChanged list
 * event at that item's index.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Controls {
    public class ImageListBoxItemCollection : ListBoxItemCollection, IEnumerable<ImageListBoxItem> {
        BaseImageListBoxControl imageListBox;
        public ImageListBoxItemCollection() : base() { imageListBox = null; }
        protected override ListBoxItem CreateItem(object value, string description) {
            return new ImageListBoxItem(value, description);
        }
        [Description("Gets or sets an item at the specified position.")]
        public new ImageListBoxItem this[int index] {
            get { return List[index] as ImageListBoxItem; }
            set { List[index] = value; }
        }
        public override int IndexOf(object value) {
            // Items are found by reference through the base lookup; any other object is treated as
            // a value and matched through IndexOfValue.
            if(value is ImageListBoxItem) return base.IndexOf(value);
            return IndexOfValue(value);
        }
        /// <summary>
        /// Changing this does not update items already attached; each item takes the value current
        /// when it was attached.
        /// </summary>
        protected internal BaseImageListBoxControl ImageListBox { 
            get { return imageListBox; } 
            set { imageListBox = value; }
        }
        public void AddRange(ImageListBoxItem[] items) { base.AddRange(items); }
        public override int Add(object value) { 
            if(value is ImageListBoxItem) return base.Add(value);
            return base.Add(new ImageListBoxItem(value));
        }
        public int Add(object value, int imageIndex) { 
            return Add(new ImageListBoxItem(value, imageIndex));
        }
        /// <summary>
        /// Expects every stored item to be an ImageListBoxItem; the cast result is used without a
        /// null check.
        /// </summary>
        protected override void Attach(object item) {
            (item as ImageListBoxItem).ItemChanged += new EventHandler(OnItemChanged);        
            (item as ImageListBoxItem).ImageListBox = ImageListBox;
        }
        protected override void Detach(object item) {
            (item as ImageListBoxItem).ItemChanged -= new EventHandler(OnItemChanged);
            (item as ImageListBoxItem).ImageListBox = null;
        }
        protected virtual void OnItemChanged(object sender, EventArgs e) { 
            // Because sender is an item, IndexOf takes the reference path; the old index is passed
            // as -1.
            base.OnListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, IndexOf(sender as ListBoxItem), -1));
        }
        IEnumerator<ImageListBoxItem> IEnumerable<ImageListBoxItem>.GetEnumerator() {
            foreach(ImageListBoxItem item in this.InnerList)
                yield return item;
        }
    }
}
