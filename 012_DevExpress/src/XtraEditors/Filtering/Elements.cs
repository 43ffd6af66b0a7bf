/*
 * Node element painters for the filter panel, each picking the skin element its element type is
 * drawn from and adjusting how that element is measured. The base NodeElementPainter is extended
 * through overrides of skin element name, padding, allowed image parts, image index and bounds.
 * Value and button painters read sizes from skin properties at the cache's scale factor and fall
 * back to scaled defaults when no skin element is found. Painters for dots and buttons turn text
 * drawing off, and the value painter moves its text aside when a child button shares its area.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
 
namespace DevExpress.XtraEditors.Filtering {
    #region NodeSeparatorDotElementPainter
    /// <summary>
    /// Draws the separator dot purely from its skin element; CanDrawText returning false keeps any
    /// node text from being painted over it.
    /// </summary>
    public class NodeSeparatorDotElementPainter : NodeElementPainter {
        public NodeSeparatorDotElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        public override bool CanDrawText(NodeElementType type) {
            return false;
        }
        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return CommonSkins.SkinFilterPanelSeparatorDot;
        }
    }
    #endregion NodeSeparatorDotElementPainter
    #region NodeValueElementPainter
    /// <summary>
    /// Paints operand values; an additional operand property uses the property skin element, all
    /// other types the value skin element.
    /// </summary>
    public class NodeValueElementPainter : NodeElementPainter {
        public NodeValueElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        /// <summary>
        /// Only EditingValue gets its own padding, read from the skin's editing-value padding
        /// option with GetDefaultPadding as the fallback. Any other type uses the base padding.
        /// </summary>
        protected override Padding GetPadding(NodeElementInfoArgs args) {
            if(args.Type == NodeElementType.EditingValue) {
                var backgroundSkinElement = GetBackgroundSkinElement(args.Type);
                if(backgroundSkinElement != null) {
                    // The option is read inside a SafeForcedSkinElementDpiChange scope built with
                    // the cache's scale factor, and the scope is disposed as the method returns.
                    using(var change = SafeForcedSkinElementDpiChange.Create(backgroundSkinElement, args.Cache.ScaleFactor, false)) {
                        return backgroundSkinElement.Properties.GetPadding(CommonSkins.OptFilterPanelEditingValuePadding, new SkinPaddingEdges(GetDefaultPadding(args))).ToPadding();
                    }
                }
                return GetDefaultPadding(args);
            }
            return base.GetPadding(args);
        }
        /// <summary>
        /// An EditingValue default is 1 on every side, scaled by the cache's factor when it has
        /// one, otherwise by ScaleUtils' own scaling; other types defer to the base.
        /// </summary>
        protected override Padding GetDefaultPadding(NodeElementInfoArgs e) {
            if(e.Type == NodeElementType.EditingValue) {
                Padding result = new Padding(1, 1, 1, 1);
                return e.Cache.ScaleFactor.HasValue ? ScaleUtils.ScalePadding(result, e.Cache.ScaleFactor.Value) : ScaleUtils.ScalePadding(result);
            }
            return base.GetDefaultPadding(e);
        }

        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return elementType == NodeElementType.AdditionalOperandProperty ? CommonSkins.SkinFilterPanelProperty : CommonSkins.SkinFilterPanelValue;
        }
        /// <summary>
        /// After the base sets the bounds, text is moved only when a child element, the operand
        /// value button, shares the area.
        /// </summary>
        protected override void UpdateElementInfoBounds(NodeElementInfoArgs e) {
            base.UpdateElementInfoBounds(e);
            if(e.HasChildElement) {
                UpdateTextBounds(e);
            }
        }
        /// <summary>
        /// The button width is measured as an OperandValueButton with empty text. With content
        /// X=10, right edge 110, button 16 and text 40: left-to-right gives X=26; right-to-left
        /// gives X=110-40-16=54. Only X changes, and Width stays as the base set it.
        /// </summary>
        void UpdateTextBounds(NodeElementInfoArgs e) {
            Rectangle bounds = e.ContentBounds;
            int width = LabelInfoHelper.GetElementWidth(NodeElementType.OperandValueButton, SkinProvider, false, "", e.Cache, e.Appearance.Font, null, false);
            if(e.RightToLeft) {
                int textWidth = LabelInfoHelper.GetElementWidth(e.Text, e.Cache, e.Appearance.Font, e.Appearance.GetStringFormat(), false);
                bounds.X = bounds.Right - textWidth - width;
            } else {
                bounds.X += width;
            }
            e.ContentBounds = bounds;
        }
    }
    #endregion NodeValueElementPainter
    #region NodeAggregatePropertyElementPainter
    public class NodeAggregatePropertyElementPainter : NodeElementPainter {
        public NodeAggregatePropertyElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        /// <summary>
        /// Strips the right side and lines from the allowed skin image parts, or the left side in
        /// right-to-left layout.
        /// </summary>
        protected override SkinImagePart CalcSkinImageAllowedParts(bool rightToLeft) {
            SkinImagePart buttonAlignment = rightToLeft ? SkinImagePart.Left | SkinImagePart.Lines : SkinImagePart.Right | SkinImagePart.Lines;
            return base.CalcSkinImageAllowedParts(rightToLeft) & ~buttonAlignment;
        } 
        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return CommonSkins.SkinFilterPanelProperty;
        }
    }
    #endregion NodeAggregatePropertyElementPainter
    #region NodeAggregateFieldOperationElementPainter
    public class NodeAggregateFieldOperationElementPainter : NodeElementPainter {
        public NodeAggregateFieldOperationElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        /// <summary>
        /// Mirrors the aggregate property painter: here the left side is removed in left-to-right
        /// layout and the right side in right-to-left.
        /// </summary>
        protected override SkinImagePart CalcSkinImageAllowedParts(bool rightToLeft) {
            SkinImagePart buttonAlignment = rightToLeft ? SkinImagePart.Right | SkinImagePart.Lines : SkinImagePart.Left | SkinImagePart.Lines;
            return base.CalcSkinImageAllowedParts(rightToLeft) & ~buttonAlignment;
        }
        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return CommonSkins.SkinFilterPanelName;
        }
    }
    #endregion NodeAggregateFieldOperationElementPainter
    #region NodeButtonElementPainter
    /// <summary>
    /// Paints node buttons without text. Add, delete and group-command buttons use the action
    /// button skin element, and every other type uses the operand button element.
    /// </summary>
    public class NodeButtonElementPainter : NodeElementPainter {
        public NodeButtonElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        public override bool CanDrawText(NodeElementType type) {
            return false;
        }
        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return IsNodeActionButton(elementType) ? CommonSkins.SkinNodeActionButton : CommonSkins.SkinNodeOperandButton;
        }
        bool IsNodeActionButton(NodeElementType elementType) {
            return elementType == NodeElementType.AddButton || elementType == NodeElementType.DeleteButton || elementType == NodeElementType.GroupCommandsButton;
        }
        /// <summary>
        /// Each case picks a three-image block: delete and property buttons use 3 normal, 4 hot, 5
        /// pressed; group commands and parameter buttons use 6, 7, 8. Hot is tested first, so a hot
        /// and pressed state gives the hot image. Other types fall to the base.
        /// </summary>
        protected override int CalcSkinImageIndex(NodeElementInfoArgs e) {
            switch(e.Type) {
                case NodeElementType.DeleteButton:
                case NodeElementType.OperandPropertyButton:
                    if((e.State & DevExpress.Utils.Drawing.ObjectState.Hot) == DevExpress.Utils.Drawing.ObjectState.Hot) return 4;
                    if((e.State & DevExpress.Utils.Drawing.ObjectState.Pressed) == DevExpress.Utils.Drawing.ObjectState.Pressed) return 5;
                    return 3;
                case NodeElementType.GroupCommandsButton:
                case NodeElementType.OperandParameterButton:
                    if((e.State & DevExpress.Utils.Drawing.ObjectState.Hot) == DevExpress.Utils.Drawing.ObjectState.Hot) return 7;
                    if((e.State & DevExpress.Utils.Drawing.ObjectState.Pressed) == DevExpress.Utils.Drawing.ObjectState.Pressed) return 8;
                    return 6;
            }
            return base.CalcSkinImageIndex(e);
        }
        /// <summary>
        /// Takes the skin element's minimum size with all image parts allowed and widens it by the
        /// operand button indent; CalcContentBounds removes the same indent again.
        /// </summary>
        public override Rectangle CalcBoundsByClientRectangle(DevExpress.Utils.Drawing.ObjectInfoArgs e, Rectangle client) {
            NodeElementInfoArgs args = e as NodeElementInfoArgs;
            SkinElementInfo info = GetSkinElementInfo(args, SkinImagePart.All | SkinImagePart.Right | SkinImagePart.Left | SkinImagePart.Lines);
            Rectangle result = SkinElementPainter.Default.CalcObjectMinBounds(info);
            result.Width += GetButtonIndent(args);
            return result;
        }
        /// <summary>
        /// Only property, value and parameter operand buttons get an indent: the skin's
        /// operand-button indent option, defaulting to 2 scaled horizontally. Other types, or a
        /// missing skin element, give 0.
        /// </summary>
        int GetButtonIndent(NodeElementInfoArgs args) {
            if(IsOperandButton(args.Type)) {
                var backgroundSkinElement = GetBackgroundSkinElement(args.Type);
                if(backgroundSkinElement != null) {
                    using(var change = SafeForcedSkinElementDpiChange.Create(backgroundSkinElement, args.Cache.ScaleFactor, false)) {
                        int defaultValue = args.Cache.ScaleFactor.HasValue ?
                        ScaleUtils.ScaleHorizontal(2, args.Cache.ScaleFactor.Value) :
                    ScaleUtils.ScaleValue(2, false);
                        return backgroundSkinElement.Properties.GetInteger(CommonSkins.OptOperandButtonIndent, defaultValue);
                    }
                }
            }
            return 0;
        }
        private bool IsOperandButton(NodeElementType type) {
            return type == NodeElementType.OperandPropertyButton || type == NodeElementType.OperandValueButton || type == NodeElementType.OperandParameterButton;
        }
        public override Rectangle CalcContentBounds(NodeElementInfoArgs e) {
            Rectangle bounds = base.CalcContentBounds(e);
            bounds.Width -= GetButtonIndent(e);
            return bounds;
        }
        /// <summary>
        /// Once the base has laid out the element, the button's bounds shrink to its content
        /// bounds, so the indent lies outside the button.
        /// </summary>
        protected override void UpdateElementInfoBounds(NodeElementInfoArgs e) {
            base.UpdateElementInfoBounds(e);
            e.Bounds = e.ContentBounds;
        }
        /// <summary>
        /// The image-count thresholds follow the index ranges above: delete and property buttons
        /// need 6 images, group commands and parameter buttons 9, and add and value buttons 3. A
        /// missing element or glyph, or any other type, gives false.
        /// </summary>
        public bool HasSkinImages(NodeElementType elementType) {
            var element = GetBackgroundSkinElement(elementType);
            if(element != null && element.Glyph != null) {
                switch(elementType) {
                    case NodeElementType.AddButton:
                    case NodeElementType.OperandValueButton:
                        return element.Glyph.ImageCount >= 3;
                    case NodeElementType.DeleteButton:
                    case NodeElementType.OperandPropertyButton:
                        return element.Glyph.ImageCount >= 6;
                    case NodeElementType.GroupCommandsButton:
                    case NodeElementType.OperandParameterButton:
                        return element.Glyph.ImageCount >= 9;
                }
            }
            return false;
        }
    }
    #endregion NodeButtonElementPainter
    #region NodeExpressionElementPainter
    public class NodeExpressionElementPainter : NodeElementPainter {
        public NodeExpressionElementPainter(ISkinProvider skinProvider)
            : base(skinProvider) {
        }
        protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
            return CommonSkins.SkinFilterPanelExpression;
        }
    }
    #endregion
}
