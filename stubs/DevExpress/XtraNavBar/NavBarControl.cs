// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    /// <summary>A panel holding groups; the active group's control container fills it.</summary>
    public class NavBarControl : Panel, ISupportInitialize
    {
        private NavBarGroup activeGroup;
        public List<NavBarGroup> Groups { get; } = new List<NavBarGroup>();
        public NavBarItemCollection Items { get; } = new NavBarItemCollection();
        public LinkSelectionModeType LinkSelectionMode { get; set; }
        public NavBarItemLink SelectedLink { get { return activeGroup?.SelectedLink; } }
        public NavPaneOptions OptionsNavPane { get; } = new NavPaneOptions();
        public NavBarViewKind PaintStyleKind { get; set; }
        public NavBarGroup ActiveGroup
        {
            get { return activeGroup; }
            set
            {
                activeGroup = value;
                if (value != null && value.ControlContainer != null) value.ControlContainer.Dock = DockStyle.Fill;
            }
        }
        public void BeginInit() { }
        public void EndInit() { ActiveGroup = activeGroup; }
    }
}
