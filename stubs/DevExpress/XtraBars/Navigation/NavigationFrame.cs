// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationFrame.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A container that shows one of its pages at a time.</summary>
    public class NavigationFrame : Panel, ISupportInitialize, DevExpress.Utils.MVVM.Services.IDocumentAdapterFactory
    {
        NavigationPageBase selected;
        public List<NavigationPageBase> Pages { get; } = new List<NavigationPageBase>();
        /// <summary>
        /// Transition settings are stored but unused: this stub switches pages at once, where
        /// DevExpress can animate the change.
        /// </summary>
        public DefaultBoolean AllowTransitionAnimation { get; set; }
        public TransitionAnimationProperties TransitionAnimationProperties { get; } = new TransitionAnimationProperties();
        public DevExpress.Utils.Animation.Transitions TransitionType { get; set; }
        /// <summary>The selected page's index in Pages, -1 for none; setting it shows that page (added to the frame's controls first).</summary>
        public int SelectedPageIndex
        {
            get { return selected == null ? -1 : Pages.IndexOf(selected); }
            set { if (value < 0 || value >= Pages.Count) return; var p = Pages[value]; if (!Controls.Contains(p)) Controls.Add(p); SelectedPage = p; }
        }
        public void BeginInit() { }
        public void EndInit() { }
        public event EventHandler<SelectedPageChangedEventArgs> SelectedPageChanged;
        public event EventHandler<NavigationPageEventArgs> PageAdded;
        public event EventHandler<NavigationPageEventArgs> PageRemoved;

        public NavigationPageBase SelectedPage
        {
            get { return selected; }
            set
            {
                var old = selected;
                selected = value;
                foreach (Control c in Controls)
                    if (c is NavigationPageBase page) { page.Visible = page == value; if (page == value) page.Dock = DockStyle.Fill; }
                if (old != value) SelectedPageChanged?.Invoke(this, new SelectedPageChangedEventArgs(old, value));
            }
        }
        /// <summary>A page control added or removed raises PageAdded or PageRemoved.</summary>
        protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if (e.Control is NavigationPageBase p) PageAdded?.Invoke(this, new NavigationPageEventArgs(p)); }
        protected override void OnControlRemoved(ControlEventArgs e) { base.OnControlRemoved(e); if (e.Control is NavigationPageBase p) PageRemoved?.Invoke(this, new NavigationPageEventArgs(p)); }
    }
}
