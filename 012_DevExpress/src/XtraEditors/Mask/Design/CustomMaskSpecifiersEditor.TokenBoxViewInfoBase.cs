/*
 * Shared view info for the dialog's advanced-mode text boxes; it computes the padding around
 * expression tokens from the active skin, falling back to a fixed scaled margin.
 */
namespace DevExpress.XtraEditors.Mask.Design
{
    using System.Diagnostics.CodeAnalysis;
    using DevExpress.Skins;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraEditors.ViewInfo;
    using System.Windows.Forms;

    public partial class CustomMaskSpecifiersEditor
    {
        abstract class TokenBoxViewInfoBase : TextEditViewInfo
        {
            static readonly Padding DefaultTokenMargin = new Padding(2, 1, 2, 1);
       
            protected TokenBoxViewInfoBase(RepositoryItemTextEdit item) : base(item) 
            { 
            }

            protected internal override bool QueryUseAdvancedMode() => true;

            /// <summary>
            /// When the skin has a filter-panel element, its content margins are used, mirrored for
            /// right-to-left. Otherwise the default 2,1,2,1 margin is used with left and right
            /// swapped for right-to-left, then DPI-scaled.
            /// </summary>
            protected internal Padding GetTokenMargin()
            {
                var skin = CommonSkins.GetSkin(this.LookAndFeel)[CommonSkins.SkinFilterPanelName];
                if(skin != null)
                    return skin.ContentMargins.GetRightToLeft(this.RightToLeft).ToPadding();

                var padding = DefaultTokenMargin;
                if(this.RightToLeft)
                    padding = new Padding(padding.Right, padding.Top, padding.Left, padding.Bottom);

                return ScalePaddingInternal(padding);
            }

            protected override bool DefaultAllowBackgroundSkinningMode { get { return false; } }
        }
    }
}
