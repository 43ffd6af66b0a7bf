// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.OptionsColumn.
namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool AllowSize { get; set; } = true;
        public bool AllowFocus { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool ShowInCustomizationForm { get; set; } = true;
        public bool AllowShowHide { get; set; } = true;
        public bool TabStop { get; set; } = true;
        public bool AllowMove { get; set; } = true;
        public DevExpress.Utils.DefaultBoolean AllowSort { get; set; } = DevExpress.Utils.DefaultBoolean.Default;
        public DevExpress.Utils.DefaultBoolean AllowGroup { get; set; } = DevExpress.Utils.DefaultBoolean.Default;
        public bool ShowCaption { get; set; } = true;
        /// <summary>Whether a best fit leaves the column's width; kept.</summary>
        public bool FixedWidth { get; set; }
        /// <summary>Whether the user may resize the column; kept.</summary>
    }
}
