// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControlGroup.
using System.Collections.Generic;
using DevExpress.Utils;

namespace DevExpress.XtraLayout
{
    public class LayoutControlGroup : BaseLayoutItem
    {
        /// <summary>How the group places its items (kept; the stand-in lays them out as they are).</summary>
        public DevExpress.XtraLayout.Utils.LayoutMode LayoutMode { get; set; }
        public List<BaseLayoutItem> Items { get; } = new List<BaseLayoutItem>();
        public GroupStyle GroupStyle { get; set; }
        public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
        public bool GroupBordersVisible { get; set; } = true;
        public OptionsTableLayoutGroup OptionsTableLayoutGroup { get; } = new OptionsTableLayoutGroup();
        public bool AllowCustomizeChildren { get; set; } = true;
    }

}
