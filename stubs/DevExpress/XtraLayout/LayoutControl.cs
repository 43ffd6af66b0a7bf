// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    /// <summary>A panel that places each item's control in the item's bounds (group locations add up).</summary>
    public class LayoutControl : Panel, ISupportInitialize
    {
        public OptionsFocus OptionsFocus { get; } = new OptionsFocus();
        private LayoutControlGroup root;
        private bool added; // a root made by AddItem spans the control: its items the whole width, the last one down to the bottom
        public bool AllowCustomization { get; set; } = true;
        public LayoutOptionsCustomizationForm OptionsCustomizationForm { get; } = new LayoutOptionsCustomizationForm();
        public LayoutOptionsView OptionsView { get; } = new LayoutOptionsView();
        public LayoutControlGroup Root { get { return root; } set { root = value; PerformLayout(); } }
        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            if (added)
                foreach (BaseLayoutItem i in root.Items)
                    i.Size = new Size(ClientSize.Width, i == root.Items[root.Items.Count - 1] ? Math.Max(0, ClientSize.Height - i.Location.Y) : i.Size.Height);
            if (root != null) Place(root, Point.Empty);
        }
        /// <summary>
        /// Unlike the library, whose layout engine computes every item's bounds (flow and table
        /// groups included), this stub takes each item's stored Location and Size as they are, adds
        /// the enclosing groups' offsets, and cuts away padding and caption room; a caption at any
        /// location but Top is treated as standing to the left of the control.
        /// </summary>
        private static void Place(LayoutControlGroup group, Point origin)
        {
            foreach (BaseLayoutItem item in group.Items)
            {
                Point at = new Point(origin.X + item.Location.X, origin.Y + item.Location.Y);
                LayoutControlItem ci = item as LayoutControlItem;
                if (ci != null && ci.Control != null)
                {
                    int textHeight = ci.TextVisible && ci.TextLocation == DevExpress.Utils.Locations.Top ? ci.TextSize.Height : 0;
                    int textWidth = ci.TextVisible && ci.TextLocation != DevExpress.Utils.Locations.Top ? ci.TextSize.Width : 0;
                    ci.Control.Bounds = new Rectangle(at.X + ci.Padding.Left + textWidth, at.Y + ci.Padding.Top + textHeight,
                        Math.Max(0, item.Size.Width - ci.Padding.Left - ci.Padding.Right - textWidth),
                        Math.Max(0, item.Size.Height - ci.Padding.Top - ci.Padding.Bottom - textHeight));
                }
                LayoutControlGroup g = item as LayoutControlGroup;
                if (g != null) Place(g, at);
            }
        }
        /// <summary>Adds a control with its caption as an item of the root group, below the items already there.</summary>
        public LayoutControlItem AddItem(string text, Control control)
        {
            if (root == null) { root = new LayoutControlGroup(); added = true; }
            int y = 0;
            foreach (BaseLayoutItem i in root.Items) y = Math.Max(y, i.Location.Y + i.Size.Height);
            var item = new LayoutControlItem { Text = text, Control = control, Location = new Point(0, y), Size = new Size(ClientSize.Width, control.Height) };
            Controls.Add(control);
            root.Items.Add(item);
            PerformLayout();
            return item;
        }
        public void BeginInit() { }
        public void EndInit() { PerformLayout(); }
        /// <summary>The item of the layout that holds the control (Nothing when none does).</summary>
        public LayoutControlItem GetItemByControl(Control control)
        {
            return root == null ? null : Find(root, control);
        }
        private static LayoutControlItem Find(LayoutControlGroup group, Control control)
        {
            foreach (BaseLayoutItem item in group.Items)
            {
                LayoutControlItem ci = item as LayoutControlItem;
                if (ci != null && ci.Control == control) return ci;
                LayoutControlGroup g = item as LayoutControlGroup;
                LayoutControlItem found = g == null ? null : Find(g, control);
                if (found != null) return found;
            }
            return null;
        }
    }
}
