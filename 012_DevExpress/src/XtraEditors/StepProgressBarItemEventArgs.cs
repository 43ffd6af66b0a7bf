/*
 * Defines the event argument types for step progress bars: a selection change with the previous
 * and current selected arrays, a progress change of one item, and a hyperlink click in an item's
 * content block. The hyperlink arguments read the item, the content block and the caption or
 * description flags from the hit info at each access.
 */
namespace DevExpress.XtraEditors {
    using System;
    using DevExpress.Utils;
    using DevExpress.Utils.Text.Internal;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Helpers;

    public class StepProgressBarSelectedItemChangedEventArgs : EventArgs {
        /// <summary>
        /// Both arrays are kept by reference as passed to the constructor.
        /// </summary>
        readonly StepProgressBarItem[] prevSelectedItems;
        readonly StepProgressBarItem[] selectedItems;
        public StepProgressBarSelectedItemChangedEventArgs(StepProgressBarItem[] prevSelectedItems, StepProgressBarItem[] selectedItems) {
            this.selectedItems = selectedItems;
            this.prevSelectedItems = prevSelectedItems;
        }
        public StepProgressBarItem[] SelectedItems { get { return selectedItems; } }
        public StepProgressBarItem[] PrevSelectedItems { get { return prevSelectedItems; } }
    }

    public class StepProgressBarItemProgressChangedEventArgs : EventArgs {
        StepProgressBarItem item;
        public StepProgressBarItemProgressChangedEventArgs(StepProgressBarItem item) {
            this.item = item;
        }

        public StepProgressBarItem Item { get { return item; } }
    }

    public class StepProgressBarItemHyperlinkClickEventArgs : HyperlinkClickEventArgs {
        StepProgressBarHitInfo hitInfo;
        public StepProgressBarItemHyperlinkClickEventArgs(StepProgressBarHitInfo hitInfo, StringBlock stringBlock, System.Windows.Forms.MouseEventArgs mouseArgs) : base(stringBlock, mouseArgs) {
            this.hitInfo = hitInfo;
        }

        /// <summary>
        /// Each of these four properties reads the stored hit info at the moment it is accessed.
        /// </summary>
        public StepProgressBarItem Item { get { return hitInfo.Item; } }
        public StepProgressBarItemContentBlock ItemContentBlock { get { return hitInfo.ContentBlock; } }
        public bool IsCaption { get { return hitInfo.InCaption; } }
        public bool IsDescription { get { return hitInfo.InDescription; } }
    }
}
