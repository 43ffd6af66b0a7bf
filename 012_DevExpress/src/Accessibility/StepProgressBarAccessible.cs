/*
 * Accessibility for a step progress bar. The bar is exposed as a grouping with one static-text
 * child per item, built in item order. Each item's name joins its non-empty captions and
 * descriptions. Its bounds come from the item's view info, and active items are marked Checked.
 */
namespace DevExpress.Accessibility {
    using System.Windows.Forms;
    using DevExpress.XtraEditors;
    using System.Text;
    using System.Collections.Generic;
    using DevExpress.LookAndFeel;
    using DevExpress.Utils.Drawing.Helpers;
    using DevExpress.Skins;
    using DevExpress.Utils.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing;

    public class StepProgressBarAccessible : BaseControlAccessible {
        public StepProgressBarAccessible(StepProgressBar control) : base(control) {
        }
        public StepProgressBar StepProgressBar {
            get { return (StepProgressBar)Control; }
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Grouping;
        }
        protected override ChildrenInfo GetChildrenInfo() {
            // The item count, or zero when the control is missing.
            return new ChildrenInfo("Item", StepProgressBar?.Items.Count ?? 0);
        }
        protected override void OnChildrenCountChanged() {
            if(StepProgressBar != null) {
                foreach(StepProgressBarItem item in StepProgressBar.Items) {
                    this.AddChild(new StepProgressBarItemAccessible(item));
                }
            }
        }
    }
    public class StepProgressBarItemAccessible : BaseAccessible {
        StepProgressBarItem item;
        public StepProgressBarItemAccessible(StepProgressBarItem item) {
            this.item = item;
        }
        public StepProgressBarItem Item {
            get {
                return item;
            }
        }
        protected override string GetName() {
            if(Item == null) {
                return null;
            }
            StringBuilder sb = new StringBuilder();
            // Empty strings and nulls are skipped and the rest are joined with single spaces. For
            // example, "Step 1", null, "Done", "" gives "Step 1 Done"; if none has text the result
            // is "", not null.
            List<string> texts = new List<string>() { Item.ContentBlock1.Caption, Item.ContentBlock1.Description, Item.ContentBlock2.Caption, Item.ContentBlock2.Description };
            foreach(string text in texts) {
                if(!string.IsNullOrEmpty(text)) {
                    if(sb.Length > 0) {
                        sb.Append(" ");
                    }
                    sb.Append(text);
                }
            }
            return sb.ToString();
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.StaticText;
        }
        public override Rectangle ClientBounds {
            get {
                // Empty when the item or its view info is missing.
                return Item?.ViewInfo?.Bounds ?? Rectangle.Empty;
            }
        }
        protected override AccessibleStates GetState() {
            // Always read-only; Checked is added only for the active item.
            AccessibleStates res = AccessibleStates.ReadOnly;
            if(Item != null && Item.IsActive) {
                res |= AccessibleStates.Checked;
            }
            return res;
        }
        public override void Dispose() {
            // Drops the item reference so a disposed accessible no longer holds it.
            this.item = null;
            base.Dispose();
        }
    }
}
