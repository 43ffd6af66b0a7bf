/*
 * Gives the skinned tab control a tab-pane look taken from the navigation pane skin. On each
 * LayoutChanged, TabPaneSkinTabControlViewInfo checks whether that skin has a tab-pane button
 * element and passes the answer to its page painter. The header view info reads the same flag to
 * drop the skin's grow-down value and add the border indent to the header size. Header and pane
 * elements come from the navigation skin when it has them, otherwise from the base skin; under
 * touch UI a scaled copy of each element is built once and stored in the skin. The page client
 * area is shortened by the height of a label-line separator.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;

using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraTab.Buttons;
using DevExpress.XtraTab.Drawing;
using DevExpress.Utils.Controls;
using DevExpress.Skins;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraTab.ViewInfo {
	#region TabPaneSkinTabHeaderViewInfo
	public class TabPaneSkinTabHeaderViewInfo : SkinTabHeaderViewInfo {
		public TabPaneSkinTabHeaderViewInfo(BaseTabControlViewInfo viewInfo) : base(viewInfo) {
		}
		protected override int GetHeaderGrowDownValue(BaseTabPageViewInfo info, DevExpress.Skins.Skin skin) {
			// With a tab-pane skin, headers get no extra grow-down height; without one, the base
			// skin decides.
			if(HasTabPaneSkin) return 0;
			return base.GetHeaderGrowDownValue(info, skin);
		}
		protected override Size UpdateHeaderBoundsSize(Size size) {
			if(HasTabPaneSkin) {
				// The indent is added across the header strip: to width for side locations, to
				// height otherwise, e.g. a height of 30 with an indent of 4 becomes 34.
				if(IsSideLocation)
					size.Width += this.BorderToTabHeadersIndent;
				else
					size.Height += this.BorderToTabHeadersIndent;
				return size;
			}
			return base.UpdateHeaderBoundsSize(size);
		}
		/// <summary>
		/// Also true when the view info is not a TabPaneSkinTabControlViewInfo, so tab-pane sizing
		/// applies in that case too.
		/// </summary>
		protected bool HasTabPaneSkin { get { return (ViewInfo as TabPaneSkinTabControlViewInfo) == null || (ViewInfo as TabPaneSkinTabControlViewInfo).HasTabPaneSkin; } }
	}
	#endregion
	#region TabPaneSkinTabControlViewInfo
	public class TabPaneSkinTabControlViewInfo : SkinTabControlViewInfo {
		static readonly string ScaledSkinElementPostfix = "Touch"; 
		bool hasTabPaneSkin;
		public TabPaneSkinTabControlViewInfo(IXtraTab tabControl) : base(tabControl) {
			// Stays true until the first LayoutChanged runs CheckTabPaneSkin.
			this.hasTabPaneSkin = true;
		}
		protected internal virtual bool HasTabPaneSkin { get { return hasTabPaneSkin; } }
		protected virtual bool IsTabPaneSkinExists() {
			if(TabControl == null || NavigationSkin == null) return false;
			return GetTabPaneScaledSkinElement(NavigationSkin, NavigationPaneSkins.SkinTabPaneButton) != null;
		}
		public override void LayoutChanged() {
			// Runs before the base layout so that the sizing done in this pass sees the current
			// skin flag.
			CheckTabPaneSkin();
			base.LayoutChanged();
		}
		protected void CheckTabPaneSkin() {
			bool hasSkin = IsTabPaneSkinExists();
			this.hasTabPaneSkin = hasSkin;
			((TabPaneSkinTabPagePainter)PagePainter).HasTabPaneSkin = hasSkin;
		}
		public override SkinElement SkinHeader {
			get {
				Skin skin = NavigationSkin;
				if(skin != null) {
					SkinElement elem = GetTabPaneScaledSkinElement(skin, NavigationPaneSkins.SkinTabPaneButton);
					if(elem != null) return elem;
				}
				return base.SkinHeader;
			}
		}
		protected internal virtual Skin NavigationSkin { get { return NavigationPaneSkins.GetSkin(TabControl.LookAndFeel);  } }
		public override SkinElement SkinPane {
			get {
				Skin skin = NavigationSkin;
				if(skin != null) {
					SkinElement elem = GetTabPaneScaledSkinElement(skin, NavigationPaneSkins.SkinTabPaneButtonsBackground);
					if(elem != null) return elem;
				}
				return base.SkinPane;
			}
		}
		protected internal SkinElement GetTabPaneScaledSkinElement(Skin skin, string name) {
			if(skin == null) return null;
			// Without touch UI, the plain element is returned as found, which may be null.
			if(TabControl == null || TabControl.LookAndFeel == null || !TabControl.LookAndFeel.GetTouchUI()) return skin[name];
			// Under touch UI, the element carrying the Touch suffix is looked up first. If it is
			// absent, the plain element is copied under that name, its margins are scaled, and the
			// copy is added to the skin so later calls find it directly.
			SkinElement elem = skin[name + ScaledSkinElementPostfix];
			if(elem != null) return elem;
			elem = skin[name];
			if(elem == null) return null;
			SkinElement res = elem.Copy(skin, name + ScaledSkinElementPostfix);
			UpdateContentMargins(res);
			skin.AddElement(res);
			return res;
		}
		protected internal void UpdateContentMargins(SkinElement elem) {
			float scale = TabControl.LookAndFeel.GetTouchScaleFactor();
			SkinPaddingEdges margins = elem.ContentMarginsCore;
			// Each margin is multiplied and truncated toward zero: with a scale of 1.5, a left
			// margin of 5 becomes 7.
			elem.ContentMarginsCore = new SkinPaddingEdges((int)(margins.Left * scale), (int)(margins.Top * scale), (int)(margins.Right * scale), (int)(margins.Bottom * scale));
		}
		protected internal virtual SkinElement GetSeparatorSkinElement() {
			if(TabControl == null || TabControl.LookAndFeel == null) return null;
			// The separator is the label-line element of the common skin for the active look and
			// feel.
			return CommonSkins.GetSkin(TabControl.LookAndFeel.ActiveLookAndFeel)[CommonSkins.SkinLabelLine];
		}
		protected override Rectangle CalcPageClientBounds() {
			Rectangle res = base.CalcPageClientBounds();
			SkinElement separatorElement = GetSeparatorSkinElement();
			if(separatorElement != null) {
				// The size is read while the element is forced to the cache's scale factor, so the
				// subtracted height matches the current scaling.
				using(SafeForcedSkinElementDpiChange forcedSkinElementDpiChange = SafeForcedSkinElementDpiChange.Create(separatorElement, GraphicsInfo.Cache?.ScaleFactor, false)) {
					res.Height -= separatorElement.Size.MinSize.Height;
				}
			}
			return res;
		}
		protected override SkinTabPagePainter CreateSkinTabPagePainter() {
			return TabPaneSkinTabPagePainter.DefaultTabPane;
		}
		/// <summary>
		/// The transition argument is ignored; transitions are allowed only when the global
		/// animation mode is Default or EnableAll.
		/// </summary>
		protected override bool GetAllowTransition(XtraTabControlTransition transition) {
			return WindowsFormsSettings.AnimationMode == AnimationMode.Default ||
				WindowsFormsSettings.AnimationMode == AnimationMode.EnableAll;
		}
	}
	#endregion
}
