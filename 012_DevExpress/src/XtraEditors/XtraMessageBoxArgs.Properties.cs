using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
#if !DX_STANDIN
using DevExpress.Skins;
#endif
using DevExpress.Utils;

namespace DevExpress.XtraEditors {
	/// <summary>
	/// Settings for a themed message box. Paddings left equal to DefaultPadding are treated as
	/// unset, so skin values can replace them.
	/// </summary>
	public class XtraMessageBoxArgs : XtraBaseArgs {
		public XtraMessageBoxArgs(IWin32Window owner, string text, string caption, DialogResult[] buttons, Icon icon, int defaultButtonIndex) : this(
			null, owner, text, caption, buttons, icon, defaultButtonIndex, DefaultBoolean.Default, MessageBeepSound.None) { }
		public XtraMessageBoxArgs(UserLookAndFeel lookAndFeel = null, IWin32Window owner = null, string text = null, string caption = null, DialogResult[] buttons = null, Icon icon = null,
			int defaultButtonIndex = 0, DefaultBoolean allowHtmlText = DefaultBoolean.Default, MessageBeepSound beep = MessageBeepSound.None) : base(lookAndFeel, owner, caption, buttons, defaultButtonIndex, allowHtmlText, beep) {
#if !DX_STANDIN
			ImageOptions = new MessageBoxImageOptions();
#endif
			Text = text;
			Icon = icon;
			// All three paddings start at DefaultPadding; assigning any other value pins that
			// padding and stops the skin lookup for it.
			IconPadding = DefaultPadding;
			TextPadding = DefaultPadding;
			DoNotShowAgainCheckBoxPadding = DefaultPadding;
			UseSkinPaddings = DefaultBoolean.Default;
#if !DX_STANDIN
#pragma warning disable CS0618 // Type or member is obsolete
			Appearance = new DevExpress.Utils.FrozenAppearance();
#pragma warning restore CS0618 // Type or member is obsolete
#else
			Appearance = new AppearanceObject();
#endif
		}
		public string Text { get; set; }
#if !DX_STANDIN
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public Icon Icon { get => ImageOptions.Icon; set => ImageOptions.Icon = value; }
		public MessageBoxImageOptions ImageOptions { get; private set; }
#else
		public Icon Icon { get; set; }
#endif
		public event HyperlinkClickEventHandler HyperlinkClick;
		public bool UseGdiPlusTextPainter { get; set; }
		public AppearanceObject Appearance { get; private set; }
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public bool GdiRenderedText { get => UseGdiPlusTextPainter; set => UseGdiPlusTextPainter = value; }
		protected internal virtual void RaiseHyperlinkClick(HyperlinkClickEventArgs e) => HyperlinkClick?.Invoke(this, e);
#if !DX_STANDIN
		public event EventHandler<XtraMessageBoxLoadArgs> Load;
		internal void RaiseLoad(object sender, XtraMessageBoxLoadArgs e) => Load?.Invoke(sender, e);

		public event EventHandler<XtraMessageBoxClosedArgs> Closed;
		internal void RaiseClosed(object sender, XtraMessageBoxClosedArgs e) => Closed?.Invoke(sender, e);
#endif

		public bool DoNotShowAgainCheckBoxVisible { get; set; }
		public string DoNotShowAgainCheckBoxText { get; set; }
		/// <summary>
		/// Identifies the box for "don't show again". A blank or whitespace RegistryKey falls back
		/// to the hash code as hex, which shifts whenever any hashed setting changes.
		/// </summary>
		internal string Id => HasRegistryKey ? RegistryKey : GetHashCode().ToString("X4");
		public string RegistryKey { get; set; }
		internal bool HasRegistryKey => !string.IsNullOrWhiteSpace(RegistryKey);
		public string RegistryPath { get; set; }
		internal bool HasRegistryPath => !string.IsNullOrWhiteSpace(RegistryPath);
#if !DX_STANDIN
		/// <summary>
		/// A visible check box forces right-aligned buttons; otherwise the XtraMessageBox-wide
		/// alignment applies.
		/// </summary>
		protected override HorizontalAlignment DefaultButtonsAlignment =>
			DoNotShowAgainCheckBoxVisible ? HorizontalAlignment.Right : XtraMessageBox.ButtonsAlignment;
#endif

		public Padding IconPadding { get; set; }
		public Padding TextPadding { get; set; }
		public Padding DoNotShowAgainCheckBoxPadding { get; set; }
		public DefaultBoolean UseSkinPaddings { get; set; }

#if !DX_STANDIN
		/// <summary>
		/// Default defers to XtraMessageBox.UseSkinPaddings; True or False overrides it for this
		/// box only.
		/// </summary>
		protected override bool CanUseSkinPadding {
			get {
				switch(UseSkinPaddings) {
					case DefaultBoolean.True:
						return true;
					case DefaultBoolean.False:
						return false;
					default:
						return XtraMessageBox.UseSkinPaddings;
				}
			}
		}

		/// <summary>
		/// The skin padding wins only if IconPadding is still the default, skin paddings are
		/// allowed and a skin value exists.
		/// </summary>
		bool CanUseIconPaddingSkin {
			get {
				if(IconPadding != DefaultPadding) return false;
				if(!CanUseSkinPadding) return false;
				return IconPaddingSkin.HasValue;
			}
		}
		internal bool IsCentered => Appearance.HAlignment == HorzAlignment.Center;
		internal Padding GetIconPadding() => !CanUseIconPaddingSkin ? IconPadding : IconPaddingSkin.Value;
		/// <summary>
		/// Returns null without both skins. The active skin falls back to the basic skin, which
		/// falls back to IconPadding itself.
		/// </summary>
		Padding? IconPaddingSkin {
			get {
				if(Skin == null) return null;
				if(BasicSkin == null) return null;
				const string skinName = "XtraMessageBoxIconPadding";
				const string centerSkinName = "XtraMessageBoxCenterIconPadding";
				// Centered text uses a separate skin entry, so the icon sits differently when the
				// appearance is centered.
				string resourceName = IsCentered ? centerSkinName : skinName;
				SkinPaddingEdges defaultPadding = BasicSkin.Properties.GetPadding(resourceName, new SkinPaddingEdges(IconPadding));
				SkinPaddingEdges viewPadding = Skin.Properties.GetPadding(resourceName, defaultPadding);
				return viewPadding.ToPadding();
			}
		}

		bool CanUseTextPaddingSkin {
			get {
				if(TextPadding != DefaultPadding) return false;
				if(!CanUseSkinPadding) return false;
				return TextPaddingSkin.HasValue;
			}
		}
		internal Padding GetTextPadding() => !CanUseTextPaddingSkin ? TextPadding : TextPaddingSkin.Value;
		Padding? TextPaddingSkin {
			get {
				if(Skin == null) return null;
				if(BasicSkin == null) return null;
				const string skinName = "XtraMessageBoxTextPadding";
				const string centerSkinName = "XtraMessageBoxCenterTextPadding";
				string resourceName = IsCentered ? centerSkinName : skinName;
				SkinPaddingEdges defaultPadding = BasicSkin.Properties.GetPadding(resourceName, new SkinPaddingEdges(TextPadding));
				Padding skinPadding = Skin.Properties.GetPadding(resourceName, defaultPadding).ToPadding();
				// With centered buttons under left-aligned text, the right padding copies the left
				// so the text block stays balanced; for example, 20,10,5,10 becomes 20,10,20,10.
				if(GetButtonsAlignment() == HorizontalAlignment.Center && !IsCentered) {
					return new Padding(skinPadding.Left, skinPadding.Top, skinPadding.Left, skinPadding.Bottom);
				}
				return skinPadding;
			}
		}

		bool CanUseCheckBoxPaddingSkin {
			get {
				if(DoNotShowAgainCheckBoxPadding != DefaultPadding) return false;
				if(!CanUseSkinPadding) return false;
				return CheckBoxPaddingSkin.HasValue;
			}
		}
		internal Padding GetCheckBoxPadding() => !CanUseCheckBoxPaddingSkin ? DoNotShowAgainCheckBoxPadding : CheckBoxPaddingSkin.Value;
		Padding? CheckBoxPaddingSkin {
			get {
				if(Skin == null) return null;
				if(BasicSkin == null) return null;
				const string skinName = "XtraMessageBoxCheckBoxPadding";
				SkinPaddingEdges defaultPadding = BasicSkin.Properties.GetPadding(skinName, new SkinPaddingEdges(DoNotShowAgainCheckBoxPadding));
				SkinPaddingEdges viewPadding = Skin.Properties.GetPadding(skinName, defaultPadding);
				return viewPadding.ToPadding();
			}
		}
#endif

		/// <summary>
		/// Hashes every setting that shapes the box, so two boxes shown with the same settings
		/// share an Id when no RegistryKey is set. Button values are joined into one string, so
		/// their order counts.
		/// </summary>
		public override int GetHashCode() {
			string buttons = string.Empty;
			// Buttons is read without a null check, so this relies on the base class giving
			// Buttons a value.
			foreach(DialogResult dr in Buttons) {
				buttons += dr.ToString();
			}
			return HashCodeHelper.CombineGeneric(DefaultButtonIndex, Caption, Text, Icon, buttons, DoNotShowAgainCheckBoxVisible, RegistryKey, RegistryPath, MessageBeepSound, AutoCloseOptions, AllowHtmlText, LookAndFeel, Owner);
		}
	}
}
