// Stand-in for the DevExpress library: DevExpress.Utils.SuperToolTip (keeps its items; shown as plain text).
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.Utils
{
    public class SuperToolTip
    {
        public List<ToolTipItem> Items { get; } = new List<ToolTipItem>();
        public DefaultBoolean AllowHtmlText { get; set; } = DefaultBoolean.Default;
        /// <summary>Fills the tooltip from the title, contents and footer that have text.</summary>
        public void Setup(SuperToolTipSetupArgs info)
        {
            Items.Clear();
            foreach (var item in new ToolTipItem[] { info.Title, info.Contents, info.Footer })
                if (!string.IsNullOrEmpty(item.Text)) Items.Add(item);
        }
        public override string ToString() => string.Join("\n", Items.Select(i => i.Text));
    }
}
