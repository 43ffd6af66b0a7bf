// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItem.
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Editor settings shared by the cells of a grid column.</summary>
    public class RepositoryItem : System.ComponentModel.Component
    {
        public string Name { get; set; } = "";
        public bool AutoHeight { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool AllowFocused { get; set; } = true;
        public bool AllowMouseWheel { get; set; } = true;
        public string NullText { get; set; } = "";
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public AppearanceObject AppearanceReadOnly { get; } = new AppearanceObject();
        public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
        public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
    }
}
