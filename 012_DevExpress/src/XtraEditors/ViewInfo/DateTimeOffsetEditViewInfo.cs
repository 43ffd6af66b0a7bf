/*
 * Builds view info for a spin-style editor whose first button (index 0) is drawn from the editor's
 * own paint appearance, while every other button is created by the base class.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraEditors.ViewInfo {
    public class DateTimeOffsetEditViewInfo : BaseSpinEditViewInfo {
        public DateTimeOffsetEditViewInfo(RepositoryItem item) : base(item) { }
        protected override EditorButtonObjectInfoArgs CreateButtonInfo(EditorButton button, int index) {
            if(index == 0)
                return new EditorButtonObjectInfoArgs(button, PaintAppearance);
            return base.CreateButtonInfo(button, index);
        }
        /// <summary>
        /// Yields true only when the runtime type is exactly this class, so any derived class
        /// reports false.
        /// </summary>
        protected override bool IsTryGetThreadSafeFuncValid => GetType() == typeof(DateTimeOffsetEditViewInfo);
    }
}
