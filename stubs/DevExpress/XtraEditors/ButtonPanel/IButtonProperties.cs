// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonPanel.IButtonProperties.
namespace DevExpress.XtraEditors.ButtonPanel
{
    /// <summary>
    /// Fewer members than DevExpress's, which also has Checked.
    /// </summary>
    public interface IButtonProperties
    {
        string Caption { get; set; }
        DevExpress.Utils.ImageOptions ImageOptions { get; }
        bool Enabled { get; set; }
        bool Visible { get; set; }
        object Tag { get; set; }
    }
}
