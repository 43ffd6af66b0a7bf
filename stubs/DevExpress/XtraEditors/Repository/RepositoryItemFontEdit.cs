// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemFontEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>A combo box of the installed font names.</summary>
    public class RepositoryItemFontEdit : RepositoryItemComboBox
    {
        public RepositoryItemFontEdit() { foreach (var f in System.Drawing.FontFamily.Families) Items.Add(f.Name); }
    }
}
