/*
 * Draws a breadcrumb node in a fixed order: an optional background, the caption, then an optional
 * drop-down button made of its own background and arrow. Subclasses supply each drawing step and
 * the fore color. This base decides which steps run from the node's state, its flags and a skin
 * option, and supplies scaled default metrics.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Skins;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;


namespace DevExpress.XtraEditors.Drawing {
    public abstract class BaseBreadCrumbNodePainter : ObjectPainter {
        public abstract void DrawBackground(BreadCrumbNodeObjectInfoArgs info);
        public abstract void DrawCaptionCore(BreadCrumbNodeObjectInfoArgs info);
        public abstract void DrawDropDownButtonBackground(BreadCrumbNodeObjectInfoArgs info);
        public abstract void DrawDropDownButtonArrow(BreadCrumbNodeObjectInfoArgs info);
        public abstract Color GetNodeForeColor(BreadCrumbNodeObjectInfoArgs info, ObjectState state);
        /// <summary>
        /// The background is painted first so the caption and drop-down parts land on top of it.
        /// The cast means the args must be breadcrumb node args.
        /// </summary>
        public override void DrawObject(ObjectInfoArgs e) {
            base.DrawObject(e);
            var info = (BreadCrumbNodeObjectInfoArgs)e;
            if(ShouldDrawNodeBackground(info.ViewInfo, info.State)) {
                DrawBackground(info);
            }
            DrawCaption(info);
            if(info.HasDropDownButton) {
                DrawDropDownButton(info);
            }
        }
        public void DrawCaption(BreadCrumbNodeObjectInfoArgs info) { 
            if(info.ShowCaption) {
                DrawCaptionCore(info);
            }
        }
        public virtual void DrawDropDownButton(BreadCrumbNodeObjectInfoArgs info) {
            // The button background needs AllowDropDown and the same background test as the node,
            // but the arrow is drawn whenever this method runs.
            if(info.AllowDropDown && ShouldDrawNodeBackground(info.ViewInfo, info.State)) {
                DrawDropDownButtonBackground(info);
            }
            DrawDropDownButtonArrow(info);
        }
        public virtual int GetHorzTextIndent(BreadCrumbNodeObjectInfoArgs info) {
            return info.ViewInfo.ScaleInteger(4);
        }
        public virtual int GetDropDownButtonWidth(BreadCrumbNodeObjectInfoArgs info) { 
            return info.ViewInfo.ScaleInteger(20);
        }
        /// <summary>
        /// Any state other than Normal gets a background. A Normal node gets one only when the
        /// current skin's breadcrumb default-background option is true; false is passed as the
        /// default.
        /// </summary>
        protected virtual bool ShouldDrawNodeBackground(BreadCrumbEditViewInfo viewInfo, ObjectState state) {
            return state != ObjectState.Normal || 
                EditorsSkins.GetSkin(viewInfo.LookAndFeel).Properties.GetBoolean(EditorsSkins.OptBreadCrumbDrawDefaultBackground, false);
        }
    }
}
