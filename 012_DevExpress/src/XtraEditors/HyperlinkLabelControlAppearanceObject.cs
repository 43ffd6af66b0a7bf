/*
 * Adds four link colours (normal, visited, pressed and disabled) to the label appearance, each in
 * its own field and paired with a Use flag in a hyperlink-specific options object. Each colour
 * setter stores the value and, unless the object is loading, sets the matching Use flag to whether
 * the colour is non-empty. It then calls OnPaintChanged. Color.Empty is the unset value: the reset
 * methods assign it, and the ShouldSerialize methods write a colour only when it differs from it.
 */
using DevExpress.Utils;
using System;
using System.ComponentModel;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Controls;
using System.Drawing;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors {
	public class HyperlinkLabelControlAppearanceObject : LabelControlAppearanceObject {
		/// <summary>
		/// Backing fields for the four colours; each starts as Color.Empty, which the setters and
		/// ShouldSerialize methods treat as not set.
		/// </summary>
		Color linkColor, visitedColor, pressedColor, disabledColor;
		/// <summary>
		/// Internal key strings spelled like the options flags they name (UseLinkColor and so on).
		/// </summary>
		internal static readonly string optLinkColor = "UseLinkColor";
		internal static readonly string optPressedColor = "UsePressedColor";
		internal static readonly string optVisitedColor = "UseVisitedColor";
		internal static readonly string optDisabledColor = "UseDisabledColor";
		/// <summary>
		/// Supplies the hyperlink options type. The Options property below casts base.Options to
		/// that type, so the cast throws InvalidCastException if base.Options holds any other type.
		/// </summary>
		protected override DevExpress.Utils.AppearanceOptions CreateOptions() { return new HyperlinkLabelControlAppearanceOptions(); }
		/// <summary>
		/// The designer finds ResetX and ShouldSerializeX by name through the ComponentModel
		/// convention, so it can reset Options and decide whether to write it, even though both
		/// methods are private.
		/// </summary>
		void ResetOptions() { Options.Reset(); }
		bool ShouldSerializeOptions() { return this.Options.ShouldSerializeCore(); }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[XtraSerializableProperty(XtraSerializationVisibility.Content, XtraSerializationFlags.AvoidNull)]
		[Description("Provides access to the appearance options.")]
		public new HyperlinkLabelControlAppearanceOptions Options {
			get { return (HyperlinkLabelControlAppearanceOptions)base.Options; }
		}
		/// <summary>
		/// Resetting goes through the setter, so the Use flag is cleared and a repaint is requested
		/// as well.
		/// </summary>
		void ResetLinkColor() { LinkColor = Color.Empty; }
		protected bool ShouldSerializeLinkColor() { return LinkColor != Color.Empty; }
		[Description("Gets or sets the color used to display normal links."), DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.Utils.LinkLabelControlAppearanceObject.LinkColor"),
#pragma warning disable DX1006
		XtraSerializableProperty,
#pragma warning restore DX1006
		Localizable(true), Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor)), TypeConverter(typeof(DevExpress.Utils.Colors.DXSkinColorConverter))]
		public Color LinkColor {
			get { return this.linkColor; }
			set {
				// Assigning the current colour returns before any flag change or repaint.
				if(LinkColor == value) return;
				this.linkColor = value;
				// While loading, the Use flag is left as it is, so a flag restored from stored
				// settings is not recomputed from the colour. Otherwise, LinkColor = Color.Blue
				// sets UseLinkColor to true, and LinkColor = Color.Empty sets it to false.
				if(!IsLoading) {
					try {
						// The flag is changed between BeginUpdate and CancelUpdate; the finally
						// block closes that bracket even if the assignment throws.
						Options.BeginUpdate();
						Options.UseLinkColor = this.linkColor != Color.Empty;
					} finally {
						Options.CancelUpdate();
					}
				}
				// Runs whether or not the object is loading, after the flag is settled.
				OnPaintChanged();
			}
		}
		void ResetVisitedColor() { VisitedColor = Color.Empty; }
		protected bool ShouldSerializeVisitedColor() { return VisitedColor != Color.Empty; }
		[Description("Gets or sets the color used to paint visited links."), DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.Utils.LinkLabelControlAppearanceObject.VisitedColor"),
#pragma warning disable DX1006
		XtraSerializableProperty,
#pragma warning restore DX1006
		Localizable(true), Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor)), TypeConverter(typeof(DevExpress.Utils.Colors.DXSkinColorConverter))]
		public Color VisitedColor {
			get { return this.visitedColor; }
			set {
				// Same sequence as LinkColor (guard, store, set UseVisitedColor when not loading,
				// repaint).
				if(VisitedColor == value) return;
				this.visitedColor = value;
				if(!IsLoading) {
					try {
						Options.BeginUpdate();
						Options.UseVisitedColor = this.visitedColor != Color.Empty;
					} finally {
						Options.CancelUpdate();
					}
				}
				OnPaintChanged();
			}
		}
		void ResetPressedColor() { PressedColor = Color.Empty; }
		protected bool ShouldSerializePressedColor() { return PressedColor != Color.Empty; }
		[Description("Gets or sets the color used to display links when the HyperlinkLabelControl is pressed."), DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.Utils.LinkLabelControlAppearanceObject.PressedColor"),
#pragma warning disable DX1006
		XtraSerializableProperty,
#pragma warning restore DX1006
		Localizable(true), Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor)), TypeConverter(typeof(DevExpress.Utils.Colors.DXSkinColorConverter))]
		public Color PressedColor {
			get { return this.pressedColor; }
			set {
				// Same sequence as LinkColor, with UsePressedColor as the flag.
				if(PressedColor == value) return;
				this.pressedColor = value;
				if(!IsLoading) {
					try {
						Options.BeginUpdate();
						Options.UsePressedColor = this.pressedColor != Color.Empty;
					} finally {
						Options.CancelUpdate();
					}
				}
				OnPaintChanged();
			}
		}		
		void ResetDisabledColor() { DisabledColor = Color.Empty; }
		protected bool ShouldSerializeDisabledColor() { return DisabledColor != Color.Empty; }
		[Description("Gets or sets the color used to display links within a disabled HyperlinkLabelControl (when its Enabled property " +
			"is set to false)."), DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.Utils.LinkLabelControlAppearanceObject.DisabledColor"),
#pragma warning disable DX1006
		XtraSerializableProperty,
#pragma warning restore DX1006
		Localizable(true), Editor("DevExpress.Utils.Design.DXForeSkinColorEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor)), TypeConverter(typeof(DevExpress.Utils.Colors.DXSkinColorConverter))]
		public Color DisabledColor {
			get { return this.disabledColor; }
			set {
				// Same sequence as LinkColor, with UseDisabledColor as the flag.
				if(DisabledColor == value) return;
				this.disabledColor = value;
				if(!IsLoading) {
					try {
						Options.BeginUpdate();
						Options.UseDisabledColor = this.disabledColor != Color.Empty;
					} finally {
						Options.CancelUpdate();
					}
				}
				OnPaintChanged();
			}
		}
	}
}
