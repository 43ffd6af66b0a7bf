/*
 * Builds the condition popup menu and resolves captions and images for each auto-filter condition.
 * The menu gets an optional Clear item first, then one check item per condition that has a
 * caption, with the current condition checked; a menu that ends up empty is disposed and null is
 * returned. Captions come from localized strings chosen by GetStringID, and images come from
 * FilterControl clause images keyed by the condition's enum name, with Default yielding none.
 * Derived classes supply the Clear text and tag and the skin provider.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Svg;
using System;
using System.Drawing;
using System.Collections.Generic;
namespace DevExpress.XtraEditors.Filtering.Internal {
    public abstract class AutoFilterConditionMenuProvider : IAutoFilterConditionMenuProvider {
        /// <summary>
        /// hasFilter doubles as a one-shot flag: the first condition item added after the Clear
        /// item starts a group, then the flag is turned off. Example: hasFilter true, conditions
        /// [Default, Contains, Equals], current Equals. Clear comes first. Default has no caption
        /// and is skipped. Contains begins the group, and Equals is added checked.
        /// </summary>
        DXPopupMenu IAutoFilterConditionMenuProvider.CreateMenu(IEnumerable<ColumnAutoFilterCondition> conditions, ColumnAutoFilterCondition currentCondition, bool hasFilter) {
            var menu = CreateMenu();
            if(hasFilter)
                menu.Items.Add(CreateMenuItemClear());
            foreach(var value in conditions) {
                var menuItem = CreateMenuItem(value);
                if(menuItem != null) {
                    if(value == currentCondition)
                        menuItem.Checked = true;
                    if(hasFilter) {
                        menuItem.BeginGroup = true;
                        hasFilter = false;
                    }
                    menu.Items.Add(menuItem);
                }
            }
            // With no Clear item and no captioned condition the menu would be empty, so it is
            // disposed here and the caller receives null.
            if(menu.Items.Count == 0) {
                menu.Dispose();
                return null;
            }
            return menu;
        }
        /// <summary>
        /// The explicit interface members forward to the protected virtuals, filling in
        /// GetSkinProvider where the interface passes no skin.
        /// </summary>
        string IAutoFilterConditionMenuProvider.GetMenuCaption(ColumnAutoFilterCondition condition) { return GetMenuCaption(condition); }
        Image IAutoFilterConditionMenuProvider.GetMenuImage(ColumnAutoFilterCondition condition, float? scaleFactor) { return GetMenuImage(condition, GetSkinProvider(), scaleFactor); }
        SvgImage IAutoFilterConditionMenuProvider.GetContextSvgImage(ColumnAutoFilterCondition condition) { return GetContextSvgImage(condition); }
        Size IAutoFilterConditionMenuProvider.GetContextSvgImageSize(ColumnAutoFilterCondition condition) { return GetContextSvgImageSize(condition); }
        Image IAutoFilterConditionMenuProvider.GetContextImage(ColumnAutoFilterCondition condition, Utils.Drawing.ObjectState state, float? scaleFactor) { return GetContextImage(condition, GetSkinProvider(), state, scaleFactor); }
        Image IAutoFilterConditionMenuProvider.GetContextImage(ColumnAutoFilterCondition condition, ISvgPaletteProvider provider, float? scaleFactor)  { return GetContextImage(condition, provider, scaleFactor); }
        /// <summary>
        /// The palette is looked up by the state's enum name for the given skin element.
        /// </summary>
        ISvgPaletteProvider IAutoFilterConditionMenuProvider.GetContextImageSvgPalette(Skins.SkinProductId productId, string elementName, Utils.Drawing.ObjectState state) {
            return SvgPaletteHelper.GetElementSvgPalette(GetSkinProvider(), state.ToString(), productId, elementName);
        }
        protected virtual DXPopupMenu CreateMenu() { return new DXPopupMenu((ScaleHelper)null); }
        /// <summary>
        /// The Clear item's tag must equal the tag the menu activator compares clicks against, or
        /// choosing Clear would not reset the filter.
        /// </summary>
        protected virtual DXMenuCheckItem CreateMenuItemClear() { return new DXMenuCheckItem(GetClearFilterText()) { Tag = GetClearFilterTag() }; }
        /// <summary>
        /// A condition without a caption yields no item, and CreateMenu skips it. An SVG image is
        /// used when one exists, otherwise a raster image from the skin.
        /// </summary>
        protected virtual DXMenuCheckItem CreateMenuItem(ColumnAutoFilterCondition condition) {
            var caption = GetMenuCaption(condition);
            if(caption == null)
                return null;
            var item = new DXMenuCheckItem(caption, false) { Tag = condition };
            var image = GetContextSvgImage(condition);
            if(image != null)
                item.ImageOptions.SvgImage = image;
            else
                item.ImageOptions.Image = GetMenuImage(condition, GetSkinProvider());
            return item;
        }
        protected abstract string GetClearFilterText();
        protected abstract Enum GetClearFilterTag();
        /// <summary>
        /// Returns null for any condition that GetStringID does not map, such as Default, which
        /// keeps it out of the menu.
        /// </summary>
        protected virtual string GetMenuCaption(ColumnAutoFilterCondition condition) {
            var stringId = GetStringID(condition);
            if(!stringId.HasValue)
                return null;
            return Controls.Localizer.Active.GetLocalizedString(stringId.Value);
        }
        /// <summary>
        /// The image methods share one rule: Default has no image, and other conditions are looked
        /// up by enum name, so Contains uses the clause named "Contains".
        /// </summary>
        protected virtual Image GetMenuImage(ColumnAutoFilterCondition condition, ISkinProvider skinProvider, float? scaleFactor = null) {
            if(condition == ColumnAutoFilterCondition.Default)
                return null;
            return FilterControl.GetClauseImageByType(skinProvider, condition.ToString(), scaleFactor);
        }
        protected virtual SvgImage GetContextSvgImage(ColumnAutoFilterCondition condition) {
            if(condition == ColumnAutoFilterCondition.Default)
                return null;
            return FilterControl.GetClauseSvgImageByType(condition.ToString());
        }
        /// <summary>
        /// Default yields Size.Empty, matching its missing SVG image.
        /// </summary>
        protected virtual Size GetContextSvgImageSize(ColumnAutoFilterCondition condition) {
            if(condition == ColumnAutoFilterCondition.Default)
                return Size.Empty;
            return FilterControl.GetClauseSvgImageSizeByType(condition.ToString());
        }
        protected virtual Image GetContextImage(ColumnAutoFilterCondition condition, ISvgPaletteProvider provider, float? scaleFactor = null) {
            if(condition == ColumnAutoFilterCondition.Default)
                return null;
            return FilterControl.GetClauseImageByType(condition.ToString(), provider, scaleFactor);
        }
        protected virtual Image GetContextImage(ColumnAutoFilterCondition condition, ISkinProvider skinProvider, Utils.Drawing.ObjectState state, float? scaleFactor = null) {
            if(condition == ColumnAutoFilterCondition.Default)
                return null;
            return FilterControl.GetClauseImageByType(skinProvider, condition.ToString(), state, scaleFactor);
        }
        protected abstract ISkinProvider GetSkinProvider();
        /// <summary>
        /// Maps twelve conditions to their filter-clause string ids; any other value returns null.
        /// </summary>
        static Controls.StringId? GetStringID(ColumnAutoFilterCondition condition) {
            switch(condition) {
                case ColumnAutoFilterCondition.BeginsWith:
                    return Controls.StringId.FilterClauseBeginsWith;
                case ColumnAutoFilterCondition.Contains:
                    return Controls.StringId.FilterClauseContains;
                case ColumnAutoFilterCondition.DoesNotContain:
                    return Controls.StringId.FilterClauseDoesNotContain;
                case ColumnAutoFilterCondition.DoesNotEqual:
                    return Controls.StringId.FilterClauseDoesNotEqual;
                case ColumnAutoFilterCondition.EndsWith:
                    return Controls.StringId.FilterClauseEndsWith;
                case ColumnAutoFilterCondition.Equals:
                    return Controls.StringId.FilterClauseEquals;
                case ColumnAutoFilterCondition.Greater:
                    return Controls.StringId.FilterClauseGreater;
                case ColumnAutoFilterCondition.GreaterOrEqual:
                    return Controls.StringId.FilterClauseGreaterOrEqual;
                case ColumnAutoFilterCondition.Less:
                    return Controls.StringId.FilterClauseLess;
                case ColumnAutoFilterCondition.LessOrEqual:
                    return Controls.StringId.FilterClauseLessOrEqual;
                case ColumnAutoFilterCondition.Like:
                    return Controls.StringId.FilterClauseLike;
                case ColumnAutoFilterCondition.NotLike:
                    return Controls.StringId.FilterClauseNotLike;
            }
            return null;
        }
    }
}
