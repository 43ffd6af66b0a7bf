// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.OfficeNavigationBar.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A row of buttons, one an item; a click selects the item and raises ItemClick.</summary>
    public class OfficeNavigationBar : FlowLayoutPanel, ISupportInitialize
    {
        NavigationBarItem selected;
        public List<NavigationBarItem> Items { get; } = new List<NavigationBarItem>();
        public bool AnimateItemPressing { get; set; }
        public CustomizationButtonVisibility CustomizationButtonVisibility { get; set; }
        /// <summary>
        /// ViewMode, image alignment, item appearance and tab options are kept but unused; items
        /// show as plain text toggle buttons, unlike DevExpress, where these settings change how
        /// items are drawn.
        /// </summary>
        public OfficeNavigationBarViewMode ViewMode { get; set; }
        public ItemImageAlignment ItemImageAlignment { get; set; }
        public DevExpress.XtraBars.BarItemAppearances AppearanceItem { get; } = new DevExpress.XtraBars.BarItemAppearances();
        public OfficeNavigationBarOptionsTabView OptionsTabView { get; } = new OfficeNavigationBarOptionsTabView();
        public event EventHandler<NavigationBarItemEventArgs> ItemClick;
        public NavigationBarItem SelectedItem
        {
            get { return selected; }
            set { selected = value; foreach (Control c in Controls) if (c is CheckBox b) b.Checked = b.Tag == value; }
        }
        void Fill()
        {
            if (Controls.Count == Items.Count) return;
            Controls.Clear();
            foreach (var item in Items)
            {
                var b = new CheckBox { Appearance = Appearance.Button, AutoSize = true, Text = item.Text, Tag = item, Visible = item.Visible, Checked = item == selected, AutoCheck = false };
                b.Click += (s, e) => { SelectedItem = item; ItemClick?.Invoke(this, new NavigationBarItemEventArgs(item)); };
                Controls.Add(b);
            }
        }
        protected override void OnLayout(LayoutEventArgs levent) { Fill(); base.OnLayout(levent); }
        public void BeginInit() { }
        public void EndInit() { Fill(); }
    }
}
