// Stand-in for the DevExpress library: DevExpress.XtraLayout.OptionsTableLayoutGroup.
using System.Collections.Generic;

namespace DevExpress.XtraLayout
{
    /// <summary>The columns and rows of a group in table layout (kept; the stand-in places items where they are).</summary>
    public class OptionsTableLayoutGroup
    {
        public List<ColumnDefinition> ColumnDefinitions { get; } = new List<ColumnDefinition>();
        public List<RowDefinition> RowDefinitions { get; } = new List<RowDefinition>();
    }
}
