/*
 * View info for a TemplatedItem that plugs templated behaviour into the base tile layout and
 * painting. It creates a TemplatedElementViewInfo for each element and can drop vertical DPI
 * scaling of table rows. It takes SVG and HTML focus and selection states from the item's State
 * rather than from the default state passed in. UpdateElementsMatchedString copies
 * incremental-search matches from a list box view info onto the element infos, and the default
 * border colour comes from the grid skin.
 */
using System.Linq;
using DevExpress.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.TableLayout {
	public class TemplatedItemViewInfo : TileItemViewInfo {
		public TemplatedItemViewInfo(TileItem item) : base(item) { }
		TemplatedItem TemplatedItem { get { return Item as TemplatedItem; } }
		protected override SizeF GetTableScaleFactor() {
			SizeF result = base.GetTableScaleFactor();
			// Only the height is reset. For a base factor of 1.5 x 1.5 this returns 1.5 x 1, so
			// column widths still scale with DPI while row heights do not.
			if(TemplatedItem.SkipTableRowDpiScaling) {
				result.Height = 1f;
			}
			return result;
		}
		protected override TileItemElementViewInfo CreateElementInfo(TileItemViewInfo itemInfo, TileItemElement elem) {
			return new TemplatedElementViewInfo(itemInfo, elem);
		}
		protected override int GetMaxImageHeight(ItemCellInfo cellInfo) {
			// Uses the actual image height when the element has an image; otherwise it falls back
			// to 512.
			if(cellInfo != null && cellInfo.Element != null && cellInfo.Element.ActualImage != null) { 
				return cellInfo.Element.ActualImage.Height;
			}
			else
				return 512;
		}
		protected internal virtual void UpdateElementsMatchedString(BaseListBoxViewInfo viewInfo) {
			foreach(TileItemElementViewInfo elemInfo in Elements) {
				// Matches are computed against each element's text; partial matching is switched
				// off in both branches.
				string matchedString = viewInfo.GetMatchedString(null, elemInfo.Text);
				elemInfo.MatchedStringAllowPartial = false;
				// No match clears the highlight and disables incremental search for that element;
				// a match enables both and uses contains-matching.
				if(string.IsNullOrEmpty(matchedString)) {
					elemInfo.MatchedString = string.Empty;
					elemInfo.IsSupportIncrementalSearch = false;
					elemInfo.MatchedStringUseContains = false;
					continue;
				}
				elemInfo.MatchedString = matchedString;
				elemInfo.IsSupportIncrementalSearch = true;
				elemInfo.MatchedStringUseContains = true;
			}
		}
		protected override Utils.AppearanceDefault CreateDefaultAppearance() {
			AppearanceDefault result = base.CreateDefaultAppearance();
			// The border colour is taken from the Border element of the grid skin for the owner's
			// active look and feel.
			result.BorderColor = DevExpress.Skins.GridSkins.GetSkin(ControlInfo.Owner.LookAndFeel.ActiveLookAndFeel)[DevExpress.Skins.GridSkins.SkinBorder].Border.All;
			return result;
		}
		protected internal override ObjectState GetSvgState(ObjectState defaultState) {
			return TemplatedItem.State;
		}
		protected override void UpdateHtmlStates(Utils.Html.DxHtmlRootElement rootElement) {
			// Focus requires Hot and Selected together, while Select needs only Selected. State
			// Selected alone gives Focus false and Select true; Hot alone gives both false.
			var stateValue = TemplatedItem.State & (ObjectState.Hot | ObjectState.Selected);
			rootElement.Focus((stateValue & (ObjectState.Hot | ObjectState.Selected)) == (ObjectState.Hot | ObjectState.Selected));
			rootElement.Select((stateValue & ObjectState.Selected) == ObjectState.Selected);
		}
		public bool CanDrawBackground() {
			// True when the painted back colour differs from the default one, that is, when an
			// appearance supplied its own background.
			return PaintAppearance.BackColor != DefaultAppearance.BackColor;
		}
	}
}
