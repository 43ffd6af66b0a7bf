/*
 * Supplies the repository items, view infos and painters that make PlaceholdersBox and NameBox
 * work as registered editors. Each item names its editor type, creates the matching editor and
 * view info, and reuses the standard text-edit painter and accessibility. The expression box's
 * view info sizes the box to fit one row of tokens.
 */
namespace DevExpress.XtraEditors.Mask.Design
{
    using DevExpress.Accessibility;
    using DevExpress.Skins;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Popup;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraEditors.ViewInfo;
    using System;
    using System.ComponentModel;
    using System.Diagnostics.CodeAnalysis;
    using System.Drawing;
    using System.Windows.Forms;
    
    public partial class CustomMaskSpecifiersEditor
    {
        sealed class PlaceholdersBoxRepositoryItem : RepositoryItemTextEdit
        {
            public PlaceholdersBoxRepositoryItem()
            {
                // Turns off caret and selection animation for the expression box.
                AdvancedModeOptions.AllowCaretAnimation = DefaultBoolean.False;
                AdvancedModeOptions.AllowSelectionAnimation = DefaultBoolean.False;
            }

            public sealed override string EditorTypeName { get { return "PlaceholdersBox"; } }
            public sealed override Type GetEditorType() { return typeof(PlaceholdersBox); }
            public sealed override BaseEdit CreateEditor() { return new CustomMaskSpecifiersEditor.PlaceholdersBox(); }

            protected sealed override RepositoryItem CreateRepositoryItem() { return new PlaceholdersBoxRepositoryItem(); }
            protected internal sealed override BaseAccessible CreateAccessibleInstance() { return new TextEditAccessible(this); }

            public sealed override BaseEditViewInfo CreateViewInfo() { return new PlaceholdersBoxViewInfo(this); }
            public override BaseEditPainter CreatePainter() { return new PlaceholdersBoxPainter(); }

            sealed class PlaceholdersBoxViewInfo : TokenBoxViewInfoBase
            {
                public PlaceholdersBoxViewInfo(PlaceholdersBoxRepositoryItem item) : base(item) { }

                /// <summary>
                /// Once an edit controller exists, the height is one token line: font height plus
                /// the token's vertical margin plus one scaled pixel above and below. For example,
                /// 13 + 2 + 2 gives 17 at 100% scale. Width is reported as 0. Before the controller
                /// exists, the base text size is used.
                /// </summary>
                protected override Size CalcTextSizeCore(GraphicsCache cache, string text, int maxWidth)
                {
                    var textEditController = this.OwnerEdit?.EditController;
                    if(textEditController != null)
                    {
                        var height = textEditController.TextProvider.FontMetrics.Height;

                        var tokenPadding = this.GetTokenMargin().Vertical;
                        var tokenHeight = height + tokenPadding;

                        var scale = cache.ScaleDPI.ScaleHorizontal(1);
                        return new Size(0, tokenHeight + scale * 2);
                    }
                    return base.CalcTextSizeCore(cache, text, maxWidth);
                }
            }
            sealed class PlaceholdersBoxPainter : TextEditPainter {}
        }
        /// <summary>
        /// The name field's editor: an advanced-mode text edit with its own repository item and no
        /// custom tokenizing.
        /// </summary>
        [ToolboxItem(false)]
        internal class NameBox : TextEditAdv
        {
            public sealed override string EditorTypeName { get { return "NameBox"; } }

            protected sealed override void CreateRepositoryItem()
            {
                fProperties = new NameBoxRepositoryItem();
                fProperties.SetOwnerEdit(this);
            }
        }
        sealed class NameBoxRepositoryItem : RepositoryItemTextEdit
        {
            public sealed override string EditorTypeName { get { return "NameBox"; } }
            public sealed override Type GetEditorType() { return typeof(NameBox); }
            public sealed override BaseEdit CreateEditor() { return new CustomMaskSpecifiersEditor.NameBox(); }
            
            protected sealed override RepositoryItem CreateRepositoryItem() { return new NameBoxRepositoryItem(); }
            protected internal sealed override BaseAccessible CreateAccessibleInstance() { return new TextEditAccessible(this); }

            public sealed override BaseEditViewInfo CreateViewInfo() { return new NameBoxViewInfo(this); }
            public override BaseEditPainter CreatePainter() { return new NameBoxPainter(); }

            /// <summary>
            /// Shares the token-margin and advanced-mode settings of TokenBoxViewInfoBase without
            /// adding anything.
            /// </summary>
            sealed class NameBoxViewInfo : TokenBoxViewInfoBase
            {
                public NameBoxViewInfo(NameBoxRepositoryItem item) : base(item) { }
            }
            sealed class NameBoxPainter : TextEditPainter { }
        }
    }
}
