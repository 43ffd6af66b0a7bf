// Stand-in for the DevExpress library: DevExpress.XtraGrid.Localization.GridLocalizer.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Localization
{
    public class GridLocalizer
    {
        static GridLocalizer active = new GridLocalizer();
        public static GridLocalizer Active { get { return active; } set { active = value ?? new GridLocalizer(); } }
        /// <summary>The grid's menu captions (English texts).</summary>
        public virtual string GetLocalizedString(GridStringId id)
        {
            // Caption derived from the id name; DevExpress reads a stored string table.
            string s = id.ToString();
            if (s.StartsWith("MenuColumn")) s = s.Substring("MenuColumn".Length);
            else if (s.StartsWith("Menu")) s = s.Substring(4);
            return System.Text.RegularExpressions.Regex.Replace(s, "(?<=[a-z])(?=[A-Z])", " ");
        }
    }
}
