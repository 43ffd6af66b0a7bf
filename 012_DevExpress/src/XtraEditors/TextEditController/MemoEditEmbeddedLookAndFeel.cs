/*
 * Picks the skin elements that style the multiline editor. The background comes from the memo-edit
 * element of the active skin, or from the base lookup when the skin has none. Padding comes from
 * the given element and, when that is empty, from the text-edit element of the controller's look
 * and feel.
 */
namespace DevExpress.XtraEditors.TextEditController
{
    using DevExpress.Skins;
    using DevExpress.XtraEditors;

    internal class MemoEditEmbeddedLookAndFeel : TextEditEmbeddedLookAndFeel
    {
        public MemoEditEmbeddedLookAndFeel(MultilineTextEditController controller) : base(controller)
        {
        }

        protected override SkinElement GetBackgroundElementCore(ISkinProvider provider)
        {
            SkinElement element = EditorsSkins.GetSkin(provider)[EditorsSkins.SkinMemoEdit];
            if (element == null)
            {
                return base.GetBackgroundElementCore(provider);
            }
            return element;
        }

        protected override SkinPaddingEdges GetPaddingEdgesCore(SkinElement element, string optName)
        {
            SkinPaddingEdges paddingEdgesCore = base.GetPaddingEdgesCore(element, optName);
            if (!paddingEdgesCore.IsEmpty)
            {
                return paddingEdgesCore;
            }
            return base.GetPaddingEdgesCore(EditorsSkins.GetSkin(base.Controller.LookAndFeel)[EditorsSkins.SkinTextEdit], optName);
        }
    }
}
