/*
 * Numbers the spin styles explicitly, with Horizontal as zero and Vertical as one.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum SpinStyles { 
        Horizontal = 0,
        Vertical = 1
    }
}
