/*
 * Resolves the skin, state-dependent colors, paddings and allowed image parts that a text-edit
 * controller paints with. The active look-and-feel and skin name are forwarded through current,
 * which points to the object itself unless changed. The object state and an image index derived
 * from it are kept together, and each state change triggers a redraw. The background skin element
 * is cached on first successful lookup and dropped by Update. TextEditObjectState supplies extra
 * state values beyond those of ObjectState.
 */
#region Using directives
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Sparkline.Utils;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.TextEditController.Rendering;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing.Printing;
#endregion
namespace DevExpress.XtraEditors.TextEditController {
#region TextEditEmbeddedLookAndFeel
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
	public class TextEditEmbeddedLookAndFeel : DevExpress.LookAndFeel.Helpers.EmbeddedLookAndFeel, IEmbeddedLookAndFeel {
		/// <summary>
		/// Stays null with the parameterless constructor, but SetState, GetTextColor and the skin
		/// lookups dereference it.
		/// </summary>
		TextEditController controller;
		/// <summary>
		/// Defaults to this. The explicit interface properties return the base values, so the
		/// overrides reach the base class through current instead of calling themselves forever.
		/// </summary>
		protected IEmbeddedLookAndFeel current;
		ObjectState state;
		int imageIndex;
		protected SkinElement background = null;
		public TextEditEmbeddedLookAndFeel() {
			this.current = this;
			this.imageIndex = -1;
		}
		public TextEditEmbeddedLookAndFeel(TextEditController controller)
			: this() {
			this.controller = controller;
			// The starting state follows the owner control: Normal if it is enabled, Disabled
			// otherwise.
			this.state = this.Controller.Owner.Instance.Enabled ? ObjectState.Normal : ObjectState.Disabled;
		}
		public TextEditController Controller {
			get { return controller; }
		}
		ISkinProviderEx IEmbeddedLookAndFeel.SkinProviderEx {
			get { return SkinProviderEx; }
		}
		DevExpress.LookAndFeel.UserLookAndFeel IEmbeddedLookAndFeel.ActiveLookAndFeel {
			get { return base.ActiveLookAndFeel; }
		}
		string IEmbeddedLookAndFeel.ActiveSkinName {
			get { return base.ActiveSkinName; }
		}
		public override string ActiveSkinName {
			get { return current.ActiveSkinName; }
		}
		public override DevExpress.LookAndFeel.UserLookAndFeel ActiveLookAndFeel {
			get { 
				return current.ActiveLookAndFeel;
			}
		}
		public ISkinProviderEx SkinProviderEx {
			get { return current.SkinProviderEx; }
		}
		public ObjectState State { get { return state; } }
		public int ImageIndex { get { return imageIndex; } }
		/// <summary>
		/// States above 8 map to log2 of their value plus 1, so 16 gives 5, 32 gives 6, 64 gives 7
		/// and 128 gives 8; states of 8 or less give -1.
		/// </summary>
		public void SetState(ObjectState state) {
			this.state = state;
			int intstateValue = (int)state;
			if(intstateValue > 8)
				imageIndex = (int)Math.Log(intstateValue, 2) + 1;
			else
				imageIndex = -1;
			controller.Redraw(false);
		}
		/// <summary>
		/// Clearing the cached background makes the next lookup read the newly assigned skin.
		/// </summary>
		public virtual void Update(DevExpress.LookAndFeel.UserLookAndFeel active) {
			this.background = null;
			Assign(active);
			this.UseDefaultLookAndFeel = false;
		}
		/// <summary>
		/// Returns null whenever the controller does not use a background element. A non-null
		/// element is cached, while a null result is looked up again on the next call.
		/// </summary>
		public SkinElement GetBackgroundSkinElement(DevExpress.Skins.ISkinProvider provider) {
			if(!Controller.UseBackgroundSkinElement) return null;
			if(background != null)
				return background; 
			background = GetBackgroundElementCore(provider);
			return background;
		}
		protected virtual SkinElement GetBackgroundElementCore(DevExpress.Skins.ISkinProvider provider) {
			return EditorsSkins.GetSkin(provider)[EditorsSkins.SkinTextEdit];
		}
		/// <summary>
		/// Checks the skin without filling the cache.
		/// </summary>
		public bool ContainsBackgroundElement(DevExpress.Skins.ISkinProvider provider) {
			if(this.background != null) return true;
			return GetBackgroundElementCore(provider) != null;
		}
		public static bool EnsureContainsBackground(DevExpress.Skins.ISkinProvider provider) {
			SkinElement element = EditorsSkins.GetSkin(provider)[EditorsSkins.SkinTextEdit];
			return element != null;
		}
		/// <summary>
		/// The skinned branch runs only after the background has been cached by
		/// GetBackgroundSkinElement. In ReadOnly it prefers the item's read-only appearance color,
		/// then the skin's read-only color. Otherwise an explicitly set appearance color wins over
		/// the skin's color for the current state.
		/// </summary>
		public virtual Color GetTextColor() {
			BaseEdit edit = controller.Owner.Instance;
			DevExpress.Utils.AppearanceObject appearance = edit.ViewInfo.PaintAppearance;
			Color foreColor = appearance.GetForeColor();
			if(background != null && controller.DrawBackgroundSkinElement) {
				DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo vi;
				if(state == TextEditObjectState.ReadOnly) {
					vi = edit.EditViewInfo;
					if(vi != null && vi.Item != null) {
						var appearanceReadOnly = vi.Item.AppearanceReadOnly;
						if(appearanceReadOnly.Options.UseForeColor)
							return appearanceReadOnly.GetForeColor();
					}
					return background.Properties.GetColor(EditorsSkins.OptEditorForeColorReadOnly);
				}
				if(appearance.Options.UseForeColor)
					return foreColor;
				return background.GetForeColor(state, true);
			}
			return foreColor;
		}
		public SkinPaddingEdges GetPaddingEdges(string optName) {
			// Looks up the element directly, bypassing the cache.
			SkinElement element = GetBackgroundElementCore(Controller.ViewInfo.LookAndFeel.ActiveLookAndFeel);
			return GetPaddingEdgesCore(element, optName);
		}
		protected virtual SkinPaddingEdges GetPaddingEdgesCore(SkinElement element, string optName) {
			if(!Controller.UseBackgroundSkinElement) return SkinPaddingEdges.Empty;
			if(element == null) return SkinPaddingEdges.Empty;
			using (SafeForcedSkinElementDpiChange.Create(element, Controller.Owner.Instance.ScaleDPI, false)) {
				return element.Properties.GetPadding(optName, SkinPaddingEdges.Empty);
			}
		}
		/// <summary>
		/// In the inplace states the left image column (A, D, G) is dropped, or the right column
		/// (C, F, I) under right-to-left, unless the owner keeps the inplace left edge.
		/// </summary>
		public DevExpress.Skins.SkinImagePart QueryAllowedParts() {
			if(Controller.Owner.UseSkinInplaceStateLeftEdge) return DevExpress.Skins.SkinImagePart.AllParts;
			DevExpress.Skins.SkinImagePart allowed = DevExpress.Skins.SkinImagePart.AllParts;
			if(State == TextEditObjectState.Inplace || State == TextEditObjectState.InplaceInactive) {
				if(controller.IsRightToLeft) allowed &= ~(DevExpress.Skins.SkinImagePart.PartC | DevExpress.Skins.SkinImagePart.PartF | DevExpress.Skins.SkinImagePart.PartI);
				else allowed &= ~(DevExpress.Skins.SkinImagePart.PartA | DevExpress.Skins.SkinImagePart.PartD | DevExpress.Skins.SkinImagePart.PartG);
			}
			return allowed;
		}
	}
#endregion
	/// <summary>
	/// These values are powers of two above 8, which is what SetState's image-index formula relies
	/// on.
	/// </summary>
	static class TextEditObjectState {
		public static ObjectState ReadOnly { get { return (ObjectState)16; } }
		public static ObjectState Inplace { get { return (ObjectState)32; } }
		public static ObjectState InplaceInactive { get { return (ObjectState)64; } }
		public static ObjectState Inactive { get { return (ObjectState)128; } }
	}
}
