// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridEditingMode.
namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridEditingMode { Default, Inplace, EditForm, EditFormInplace, EditFormInplaceHideCurrentRow }
}
