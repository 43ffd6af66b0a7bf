/*
 * Lists the Default and Original output formats, with Default as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum OutputImageFormat {
        Default,
        Original,
    }
}
