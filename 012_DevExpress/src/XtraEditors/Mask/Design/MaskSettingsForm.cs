/*
 * Declares the dialog's shared state: fixed preview values for date and time specifiers that have
 * no sample text, the Create New Mask item, the list of loaded user catalogs, and the width values
 * used when editor columns change. It also defines a base class for the property editors and a
 * label drawn with a skinned text border.
 */
#nullable disable
using DevExpress.Data.Mask.MaskManager.ManagerInfo;
using DevExpress.Data.Utils;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Mask.Design {
    [ToolboxItem(false)]
    [Browsable(false)]
    [EditorBrowsable(EditorBrowsableState.Never)]
    public partial class MaskSettingsForm : DesignTimeEditorForm, IEditFormService<StandardMaskSpecifier> {
        /// <summary>
        /// Captured once when the type is initialized, so previews show the same moment for the
        /// whole session.
        /// </summary>
        public static readonly DateTime PreviewDateTime = DateTime.Now;
        public static readonly DateTimeOffset PreviewDateTimeOffset = DateTimeOffset.Now;
        public static readonly DateOnly PreviewDateOnly = DateOnly.FromDateTime(DateTime.Now);
        public static readonly TimeOnly PreviewTimeOnly = TimeOnly.FromDateTime(DateTime.Now);
        /// <summary>
        /// 12 days, 23 hours, 34 minutes, 45 seconds and 789 milliseconds.
        /// </summary>
        public static readonly TimeSpan PreviewTimeSpan = new TimeSpan(12, 23, 34, 45, 789);
        public static readonly StandardMaskSpecifier CustomMaskSpecifier = new StandardMaskSpecifier(null, "Create New Mask...", string.Empty, string.Empty);

        /// <summary>
        /// Static and shared by all forms. MergeUserDesignInfo fills it, and its first item
        /// receives new specifiers.
        /// </summary>
        static readonly IList<DesignInfo> userDesignInfos = new List<DesignInfo>();

        int initialWidth;

        int initialMinWidth;
        int initialRootPaneWidth;
        int expandableWidth;
        int resizeBeginWidth;
        int resizeDelta;

        readonly StringFormat NoMaskTypeSelectedFormat = new StringFormat(StringFormatFlags.NoWrap) {
            Alignment = StringAlignment.Center,
            LineAlignment = StringAlignment.Center
        };

        const string NoMaskTypeSelected = "The mask functionality is disabled.\r\nPlease select a mask type.";

        [ToolboxItem(false)]
        public abstract class PropertyEditorBase : XtraUserControl {
            protected void OnHyperLinkDetailsClick(object sender, HyperlinkClickEventArgs e) {
                SafeProcess.Start(e.Link, null, null);
            }

            /// <summary>
            /// Before the handle exists, only the first scaling request is applied and later ones
            /// are dropped; once the handle exists, every request passes through.
            /// </summary>
            int scaledBeforeHandleCreated;
            protected override void ScaleControl(SizeF factor, BoundsSpecified specified) {
                if (IsHandleCreated) {
                    base.ScaleControl(factor, specified);
                }
                else {
                    if (scaledBeforeHandleCreated++ == 0)
                        base.ScaleControl(factor, specified);
                }
            }
        }

        [ToolboxItem(false)]
        public class PreviewLabel : LabelControl {
            protected override DevExpress.XtraEditors.Drawing.BaseControlPainter CreatePainter() {
                return new PreviewLabelPainter();
            }

            protected override DevExpress.XtraEditors.ViewInfo.BaseStyleControlViewInfo CreateViewInfo() {
                return new PreviewLabelViewInfo(this);
            }

            class PreviewLabelViewInfo : LabelControlViewInfo {
                public PreviewLabelViewInfo(PreviewLabel owner) : base(owner) { }

                /// <summary>
                /// Without an owner no border is drawn; otherwise the skin's text-editor border is
                /// used.
                /// </summary>
                protected override BorderPainter GetBorderPainter() {
                    if (OwnerControl == null)
                        return EmptyBorderPainter.Instance;
                    return new SkinTextBorderPainter(OwnerControl.LookAndFeel);
                }
            }

            class PreviewLabelPainter : LabelControlPainter {
                /// <summary>
                /// Draws the border around the whole label bounds using the label's paint
                /// appearance.
                /// </summary>
                protected override void DrawBorder(ControlGraphicsInfoArgs info) {
                    var borderInfoArgs = new BorderObjectInfoArgs(info.Cache, info.ViewInfo.Bounds, info.ViewInfo.PaintAppearance);
                    info.ViewInfo.BorderPainter.DrawObject(borderInfoArgs);
                }
            }
        }
    }
}
