// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.ConflictNameAction.
namespace DevExpress.XtraRichEdit
{
    public enum ConflictNameAction { Keep, Rename, Skip, ContinueNumbering }
}
