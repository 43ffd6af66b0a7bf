/*
 * Provides a combo box for a most-recently-used filter list in which every dropdown item carries a
 * delete button, plus a helper that reads embedded text resources. Clicking an item's delete
 * button removes it through the editor and its repository item, then refreshes or closes the
 * popup. The combo supplies its own popup form, list box, painter and view info. When the
 * repository item is in visual mode, these give the popup the skin's filter-control background, a
 * dedicated highlight element and a width capped at one hundred font heights. The resource helper
 * caches each text by resource name in one static concurrent dictionary shared by all callers.
 */
using System.Resources;
using System.Xml.Serialization;
namespace DevExpress.XtraEditors.Internal {
    using System;
    using System.IO;
    using System.Windows.Forms;
    using System.Drawing;
    using System.ComponentModel;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.Skins;
    using DevExpress.XtraEditors.Popup;
	using DevExpress.XtraEditors.DXErrorProvider;
	using System.Reflection;
	using System.Drawing.Design;
	using System.Windows.Forms.Design;
    using System.Collections.Concurrent;
    using System.Runtime.CompilerServices;
    using System.ComponentModel.Design;
    using System.Linq;
    using System.Security.Cryptography;
    using DevExpress.Utils.DragDrop;
    using DevExpress.Utils.Controls;
    using DevExpress.Data;
    using DevExpress.XtraPrinting.Native;
    using DevExpress.Utils.Svg;
    [ToolboxItem(false)] [EditorBrowsable(EditorBrowsableState.Never)] public sealed class MruFilterCombo<TFilter> : DevExpress.XtraEditors.ComboBoxEdit where TFilter : class {
        readonly IMRUFilterPopup<TFilter> filter;
        public MruFilterCombo(IMRUFilterPopup<TFilter> filter) {
            this.filter = filter;
        }
        /// <summary>
        /// The repository item wraps the stored filter popup and is bound back to this editor, so
        /// the private Properties accessor below can cast base.Properties to it.
        /// </summary>
        protected sealed override void CreateRepositoryItem() {
            fProperties = new RepositoryItemMruFilterCombo<TFilter>(filter);
            fProperties.SetOwnerEdit(this);
        }
        protected internal sealed override bool AdvancedMode { get { return false; } }
        protected internal sealed override bool HasItemActions { get { return true; } }
        RepositoryItemMruFilterCombo<TFilter> Properties { get { return base.Properties as RepositoryItemMruFilterCombo<TFilter>; } }
        /// <summary>
        /// Each item gets a new collection holding a single delete action. The item's row therefore
        /// always has exactly one action button.
        /// </summary>
        protected internal override void CreateItemActions(BaseListBoxViewInfo.ItemInfo itemInfo) {
            itemInfo.ActionInfo = new ListItemActionCollection();
            itemInfo.ActionInfo.Add(new MRUItemDeleteActionInfo(itemInfo));
        }
        /// <summary>
        /// Actions on items that are not MRU filter items are ignored. The repository item is only
        /// changed after SilentRemove reports success. An open popup is refreshed so the deleted
        /// row disappears at once. If nothing remains that allows the popup to show, it is closed
        /// with Cancel.
        /// </summary>
        protected internal override void OnActionItemClick(ListItemActionInfo action) {
            var mruFilterPopupItem = action.Item as MRUFilterPopupItem<TFilter>;
            if (mruFilterPopupItem == null) return;
            if (!SilentRemove(mruFilterPopupItem)) return;
            Properties.RemoveFilterItem(mruFilterPopupItem);
            if (IsPopupOpen) RefreshPopup();
            if (!CanShowPopup) ClosePopup(DevExpress.XtraEditors.PopupCloseMode.Cancel);
        }
        protected override PopupBaseForm CreatePopupForm() {
            return new MruFilterComboPopupForm(this);
        }
        sealed class MRUItemDeleteActionInfo : ListItemDeleteActionInfo {
            public MRUItemDeleteActionInfo(BaseListBoxViewInfo.ItemInfo info) : base(info) { }
            /// <summary>
            /// The skin indexer yields null for an element the skin does not define. In that case
            /// the common skin's MRU hover button falls back to the editors skin's generic list box
            /// delete button.
            /// </summary>
            protected override SkinElement GetSkinElement(BaseListBoxControl listBoxControl) {
                var commonSkin = CommonSkins.GetSkin(listBoxControl.LookAndFeel);
                var editorSkin = EditorsSkins.GetSkin(listBoxControl.LookAndFeel);
                return commonSkin[CommonSkins.SkinMRUFilterPopupListBoxButtonHover] ?? editorSkin[EditorsSkins.SkinDeleteListBoxButton];
            }
        }
        sealed class MruFilterComboPopupForm : ComboBoxPopupListBoxForm {
            public MruFilterComboPopupForm(MruFilterCombo<TFilter> ownerEdit) : base(ownerEdit) { }
            protected sealed override PopupListBox CreateListBox() {
                return new MruFilterComboPopupListBox(this);
            }
            new public RepositoryItemMruFilterCombo<TFilter> Properties { get { return base.Properties as RepositoryItemMruFilterCombo<TFilter>; } }
            /// <summary>
            /// Outside visual mode the base width is used unchanged. In visual mode the width is
            /// capped at one hundred font heights. For example, a 16-pixel font gives 1600, so a
            /// base width of 2000 becomes 1600 and a base width of 900 stays 900.
            /// </summary>
            public override int CalcMinimumComboWidth() {
                if (!Properties.IsVisual) return base.CalcMinimumComboWidth();
                var gInfo = ListBox.ViewInfo.GInfo;
                try {
                    var gCache = gInfo.AddGraphicsCache(null, ListBox.ScaleDPI);
                    var hundredPercentWidth = ListBox.Appearance.GetFontHeight(gCache) * 100;
                    return Math.Min(hundredPercentWidth, base.CalcMinimumComboWidth());
                }
                finally {
                    // The graphics taken by AddGraphicsCache are released even if measuring
                    // throws.
                    gInfo.ReleaseGraphics();
                }
            }
        }
        sealed class MruFilterComboPopupListBox : ComboBoxPopupListBox {
            public MruFilterComboPopupListBox(MruFilterComboPopupForm ownerForm) : base(ownerForm) { }
            protected sealed override BaseControlPainter CreatePainter() {
                return MruFilterComboPopupListBoxPainter.Default;
            }
            protected sealed override BaseStyleControlViewInfo CreateViewInfo() {
                return new MruFilterComboPopupListBoxViewInfo(this);
            }
        }
        sealed class MruFilterComboPopupListBoxPainter : BaseListBoxPainter {
            /// <summary>
            /// The nullable color records whether the skin fill happened. The appearance fill runs
            /// only when the editor is not in visual mode or the skin's filter-control color is
            /// empty. Either way, the visible items are drawn afterwards on top of the background.
            /// </summary>
            protected override void DrawContent(ControlGraphicsInfoArgs info) {
                Color? filterControlBackColor = null;
                var viewInfo = info.ViewInfo as MruFilterComboPopupListBoxViewInfo;
                var listBox = viewInfo.OwnerControl as MruFilterComboPopupListBox;
                var mruProperties = listBox.Properties as RepositoryItemMruFilterCombo<TFilter>;
                if (mruProperties.IsVisual) {
                    var popupSkin = CommonSkins.GetSkin(mruProperties.LookAndFeel);
                    var backColor = popupSkin.Properties.GetColor(CommonSkins.OptFilterControlBackColor);
                    if (!backColor.IsEmpty) {
                        filterControlBackColor = backColor;
                        info.Cache.FillRectangle(backColor, viewInfo.ContentRect);
                    }
                }
                if (!filterControlBackColor.HasValue) {
                    viewInfo.PaintAppearance.FillRectangle(info.Cache, viewInfo.ContentRect);
                }
                DrawVisibleItems(info);
            }
            /// <summary>
            /// The painter keeps no per-control state, so one shared instance serves every list
            /// box.
            /// </summary>
            internal static readonly MruFilterComboPopupListBoxPainter Default = new MruFilterComboPopupListBoxPainter();
        }
        sealed class MruFilterComboPopupListBoxViewInfo : PopupListBoxViewInfo {
            public MruFilterComboPopupListBoxViewInfo(MruFilterComboPopupListBox owner) : base(owner) { }
            /// <summary>
            /// A plain combo item painter is used when skinned highlighting is off.
            /// </summary>
            protected override BaseListBoxItemPainter CreateItemPainter() {
                if (IsSkinnedHighlightingEnabled)
                    return MruFilterComboBoxSkinItemPainter.Default;
                return ComboBoxItemPainter.Instance;
            }
            sealed class MruFilterComboBoxSkinItemPainter : ComboBoxSkinItemPainter {
                /// <summary>
                /// In visual mode the MRU-specific highlight element is preferred. The generic
                /// highlighted-item element is used when the mode is off or the skin lacks the MRU
                /// element.
                /// </summary>
                protected override SkinElement GetSkinElement(BaseListBoxViewInfo viewInfo) {
                    var skin = CommonSkins.GetSkin(viewInfo.LookAndFeel);
                    var popupListBox = viewInfo.OwnerControl as MruFilterComboPopupListBox;
                    var mruProperties = popupListBox.Properties as RepositoryItemMruFilterCombo<TFilter>;
                    if (mruProperties.IsVisual) {
                        var element = skin[CommonSkins.SkinHighlightedItemMruFilter];
                        if (element != null)
                            return element;
                    }
                    return skin[CommonSkins.SkinHighlightedItem];
                }
                /// <summary>
                /// The result is -1 (no skin image) for items that are not highlighted and 0 for
                /// highlighted ones. Frame 2 is used only when the item is also pressed and the
                /// element has more than two frames. With exactly two frames, a pressed item keeps
                /// frame 0.
                /// </summary>
                protected override int GetSkinElementImageIndex(ListBoxItemObjectInfoArgs e, SkinElement element) {
                    int imgIndex = -1;
                    if ((e.ItemState & DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo.ItemState.Highlighted) != 0) {
                        imgIndex = 0;
                        if ((e.ItemState & DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo.ItemState.Pressed) != 0 && element.HasImage && element.Image.ImageCount > 2) {
                            imgIndex = 2;
                        }
                    }
                    return imgIndex;
                }
                internal new static readonly MruFilterComboBoxSkinItemPainter Default = new MruFilterComboBoxSkinItemPainter();
            }
        }
    }
    public static class HtmlCssAssets {
		/// <summary>
		/// Resolves the assembly that declares the type and defers to the assembly overload, so
		/// both overloads share one cache.
		/// </summary>
		public static string Load(Type type, string assetName)
		{
			var assembly = type.Assembly;
			return Load(assembly, assetName);
        }
        public static string Load(Assembly assembly, string assetName)
        {
			// The key is the resource name alone, so whichever assembly first loads a name
			// supplies the text for every later call with that name. If the resource is missing,
			// the null stream makes the StreamReader constructor throw. The exception reaches the
			// caller and nothing is cached. Under concurrent first calls the factory may run more
			// than once, but only one result is stored.
			return cache.GetOrAdd(assetName, x => {
				using var stream = assembly.GetManifestResourceStream(x);
				return new StreamReader(stream).ReadToEnd();
			});
        }
        private static readonly ConcurrentDictionary<string, string> cache = new ConcurrentDictionary<string, string>();
    }
}
