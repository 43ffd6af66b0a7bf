/*
 * Lists Never, SingleClick and DoubleClick, with Never as zero and therefore the default.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum ShowDropDown
    {
        Never ,
        SingleClick ,
        DoubleClick
    }
}
