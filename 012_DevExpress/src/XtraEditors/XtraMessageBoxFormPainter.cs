/*
 * Form painter for skinned message boxes. It decides whether the close button is disabled by
 * passing the owner form's message buttons to XtraMessageHelper.CanDisableCloseButton.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Skins.XtraForm;
using DevExpress.XtraEditors.Internal;


namespace DevExpress.XtraEditors {
    public class XtraMessageBoxFormPainter : FormPainter {
        public XtraMessageBoxFormPainter(System.Windows.Forms.Control owner, ISkinProvider provider) : base(owner, provider) { }
        protected XtraBaseForm OwnerForm { get { return XtraFormOwner as XtraBaseForm; } }
        protected override bool IsCloseButtonDisabled { get { return XtraMessageHelper.CanDisableCloseButton(OwnerForm.Message.Buttons); } }
    }
}
