/*
 * Lists the slide directions None, Forward and Backward, with None as zero.
 */
namespace DevExpress.XtraEditors.Controls {
	public enum AutoSlide { None, Forward, Backward }
}
