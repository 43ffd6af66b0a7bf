// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch.
using System;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemToggleSwitch : RepositoryItem
    {
        /// <summary>
        /// Never raised in this stub; DevExpress raises it each time the switch changes state.
        /// </summary>
        public event System.EventHandler Toggled;
        public HorzAlignment GlyphAlignment { get; set; }
        public string OnText { get; set; } = "On";
        public bool ShowText { get; set; } = true;
        public bool AutoWidth { get; set; }
        public string OffText { get; set; } = "Off";
    }
}
