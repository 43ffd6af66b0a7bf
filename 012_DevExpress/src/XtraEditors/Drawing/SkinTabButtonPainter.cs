/*
 * Skin painters for editor buttons on tab pages, tab headers and custom tab headers fill the
 * shared skin info from the button's actual kind and state. That info includes a glyph index built
 * as kind slot times four plus state slot. A styled painter for the light paint style hides the
 * skin background image in some states. It wraps each DrawButton in a context object that
 * temporarily overrides info.AllowDrawImage and restores it on EndDrawButton. A nesting counter
 * pairs each EndDrawButton with its BeginDrawButton.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
namespace DevExpress.XtraEditors.Drawing {
	#region SkinTabButtonPainter
	public abstract class SkinTabButtonPainter : SkinEditorButtonPainter {
		public SkinTabButtonPainter(ISkinProvider provider) : base(provider) {  }
		/// <summary>
		/// The actual kind is resolved first, so the skin element and both indices follow the kind
		/// being drawn rather than the declared one.
		/// </summary>
		protected override void UpdateButtonInfo(ObjectInfoArgs e) {
			var btnE = e as EditorButtonObjectInfoArgs;
			ButtonPredefines kind = btnE.GetActualKind(btnE.Button.Kind);
			info.Bounds = btnE.Bounds;
			info.Element = GetSkinElement(btnE, kind);
			info.State = btnE.State;
			info.Cache = btnE.Cache;
			info.ImageIndex = CalcImageIndex(kind, btnE.State);
			info.GlyphIndex = CalcGlyphIndex(kind, btnE.State);
		}
		/// <summary>
		/// Only Combo, Up, Down, Close and Delete count as standard content; every other kind is
		/// custom.
		/// </summary>
		protected override bool IsCustomContent(ButtonPredefines kind) {
			if(kind == ButtonPredefines.Combo ||
				kind == ButtonPredefines.Up ||
				kind == ButtonPredefines.Down ||
				kind == ButtonPredefines.Close ||
				kind == ButtonPredefines.Delete)
				return false;
			return true;
		}
		protected override int CalcImageIndex(ButtonPredefines kind, ObjectState state) {
			return base.CalcImageIndexCore(state);
		}
		protected virtual int CalcGlyphIndex(ButtonPredefines kind, ObjectState state) {
			int num = CalcGlyphNum(kind);
			int sta = CalcGlyphState(state);
			// Each kind owns four consecutive glyphs, one per state; for example, Close (2) while
			// pressed (2) gives 2 * 4 + 2 = 10.
			return num * 4 + sta;
		}
		protected int CalcGlyphNum(ButtonPredefines kind) {
			if(kind == ButtonPredefines.Delete) return 1;
			if(kind == ButtonPredefines.Close) return 2;
			if(kind == ButtonPredefines.Up) return 3;
			if(kind == ButtonPredefines.Down) return 4;
			// Combo and any other kind not listed share slot 0.
			return 0;
		}
		protected int CalcGlyphState(ObjectState state) {
			// Selected is masked off so that it never changes the glyph. Disabled wins only when
			// it is the sole remaining flag, so Disabled|Hot yields 1, not 3.
			var st = state & ~ObjectState.Selected;
			if(st == ObjectState.Disabled) return 3;
			if((st & ObjectState.Pressed) != 0) return 2;
			if((st & ObjectState.Hot) != 0) return 1;
			return 0;
		}
		public Point GetOffset(ObjectInfoArgs e) {
			var btnE = e as EditorButtonObjectInfoArgs;
			return GetSkinElement(btnE, btnE.GetActualKind(btnE.Button.Kind)).Offset.Offset;
		}
	}
#endregion
#region TabPage
	public class SkinTabPageButtonPainter : SkinTabButtonPainter {
		public SkinTabPageButtonPainter(ISkinProvider provider) : base(provider) { }
		protected override SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
			return TabSkins.GetSkin(Provider)[TabSkins.SkinTabPageButton];
		}
	}
	#endregion
	#region TabHeader
	public class SkinTabHeaderButtonPainter : SkinTabButtonPainter {
		public SkinTabHeaderButtonPainter(ISkinProvider provider) : base(provider) { }
		protected override SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
			// A Plus button in the header is drawn with the bar separator element instead of the
			// tab header button element.
			if(kind == ButtonPredefines.Plus) return BarSkins.GetSkin(Provider)[BarSkins.SkinBarSeparator];
			return TabSkins.GetSkin(Provider)[TabSkins.SkinTabHeaderButton];
		}
		protected override Color GetSkinForeColor(EditorButtonObjectInfoArgs e, bool isEnabled = true) {
			// An explicit appearance fore color always takes priority over skin colors.
			if(!e.Appearance.ForeColor.IsEmpty)
				return e.Appearance.ForeColor;
			if(!isEnabled) {
				return e.BuiltIn
					? GetEditorButton().Properties.GetColor(CommonColors.DisabledText)
					: GetButtonSkinColor(CommonColors.DisabledText);
			}
			return GetSkinElement(e, e.GetActualKind(e.Button.Kind)).Color.GetForeColor();
		}
		protected internal override Color GetForeColor(EditorButtonObjectInfoArgs e) {
			Color? baseColor = null;
			var buttonStyle = GetStyle(e);
			// A focused grid's selected cell uses the highlight text color as its base, unless the
			// button is hot or disabled.
			if(e.CellSelected && e.GridFocused && e.InplaceType == InplaceType.Grid &&
				(e.State & ObjectState.Hot) == 0 && (e.State & ObjectState.Disabled) == 0)
				baseColor = GetButtonSkin().GetSystemColor(SystemColors.HighlightText);
			if(e.State.HasFlag(ObjectState.Disabled)) {
				Color disabled = e.ButtonControl?.AppearanceDisabled.ForeColor ?? e.Button.AppearanceDisabled.ForeColor;
				// When a disabled appearance color is set, the style's fore color is returned.
				if(!disabled.IsEmpty) {
					return buttonStyle.ForeColor;
				}
				if(e.Appearance.ForeColor == baseColor || e.Appearance.ForeColor == SystemColors.ControlText) {
					baseColor = GetSkinForeColor(e, false);
				} else if(e.Appearance.ForeColor == SystemColors.GrayText) {
					// GrayText is resolved through the provider rather than returned as is.
					return DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColorEx(Provider, e.Appearance.ForeColor);
				}
				return base.GetForeColor(e);
			}
			// A style fore color other than the default ControlText overrides the skin color.
			if(buttonStyle.ForeColor != SystemColors.ControlText)
				return buttonStyle.ForeColor;
			if(baseColor == null)
				baseColor = GetSkinForeColor(e);
			// An empty skin color falls through to the base calculation.
			if(baseColor.Value != Color.Empty) {
				return baseColor.Value;
			}
			return base.GetForeColor(e);
		}
	}
	#endregion
	#region TabCustomHeader
	public class SkinTabCustomHeaderButtonPainter : SkinTabHeaderButtonPainter {
		public SkinTabCustomHeaderButtonPainter(ISkinProvider provider, ButtonPredefines kind) : base(provider) {
			// Custom-content kinds get a painter whose foreground drawing does nothing, so only
			// the skin background is drawn.
			if(IsCustomContent(kind))
				fButtonPainter = new CustomPainter();
		}
		class CustomPainter : SkinElementPainter {
			protected override void DrawSkinForeground(SkinElementInfo ee) { }
		}
	}
	#endregion
	public class StyledSkinEditorButtonPainter : SkinEditorButtonPainter {
		/// <summary>
		/// Nesting depth of BeginDrawButton calls; each context created takes the new depth as its
		/// Id.
		/// </summary>
		int drawButtonInProcess;
		class DrawButtonContext : IDisposable {
			bool? savedAllowDrawButtonSkinImage;
			StyledSkinEditorButtonPainter painter;
			public DrawButtonContext(int id, StyledSkinEditorButtonPainter painter, bool allowDrawButtonSkinImage, bool canOverride) {
				this.Id = id;
				this.painter = painter;
				CanOverride = canOverride;
				AllowDrawButtonSkinImage = allowDrawButtonSkinImage;
				// A context is not installed while the current one forbids overriding. It then
				// saves nothing, and its Dispose leaves info unchanged.
				if(painter.DrawContext != null && !painter.DrawContext.CanOverride)
					return;
				this.savedAllowDrawButtonSkinImage = painter.info.AllowDrawImage;
				painter.info.AllowDrawImage = allowDrawButtonSkinImage;
				painter.DrawContext = this;
			}
			public int Id { get; private set; }
			public bool AllowDrawButtonSkinImage { get; private set; }
			public bool CanOverride { get; private set; }
			public void Dispose() {
				if(this.savedAllowDrawButtonSkinImage.HasValue) {
					painter.info.AllowDrawImage = (bool)savedAllowDrawButtonSkinImage;
					painter.DrawContext = null;
				}
				this.painter = null;
			}
		}
		public StyledSkinEditorButtonPainter(ISkinProvider provider) : this(provider, PaintStyles.Default) { }
		public StyledSkinEditorButtonPainter(ISkinProvider provider, PaintStyles style) : base(provider) {
			Style = style;
		}
		protected internal PaintStyles Style { get; private set; }
		DrawButtonContext DrawContext { get; set; }
		protected override void DrawButton(ObjectInfoArgs e) {
			BeginDrawButton(CanDrawButtonSkinImage(e));
			base.DrawButton(e);
			EndDrawButton();
		}
		protected override void DrawContent(ObjectInfoArgs e) {
			bool isLightPaint = IsUseLightPaint(e);
			using(DevExpress.Utils.Text.AutoCorrectForeColor.Ignore(isLightPaint))
				base.DrawContent(e);
		}
		internal void BeginDrawButton(bool allowDrawButtonSkinImage, bool canOverride = true) {
			drawButtonInProcess++;
			// The context installs itself on the painter from its constructor, so the result needs
			// no variable.
			new DrawButtonContext(drawButtonInProcess, this, allowDrawButtonSkinImage, canOverride);
		}
		internal void EndDrawButton() {
			// The context is disposed only if the current one was created at this depth. For
			// example, when an outer non-overridable context (Id 1) blocks an inner one, the inner
			// End sees Id 1 against depth 2 and does nothing; the outer End then disposes it.
			if(DrawContext != null && DrawContext.Id == drawButtonInProcess) DrawContext.Dispose();
			drawButtonInProcess--;
		}
		protected override Color GetSkinForeColor(EditorButtonObjectInfoArgs e, bool isEnabled = true) {
			if(IsUseLightPaint(e)) {
				if(!isEnabled) {
					// Under light paint, disabled text uses the provider's gray text color when it
					// resolves to a non-empty color.
					Color color = DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColorEx(Provider, SystemColors.GrayText);
					if(color != Color.Empty)
						return color;
				} else {
					// Enabled text uses the transparent fore color for the owner control, but only
					// when the provider is a UserLookAndFeel with a Control owner.
					Control control = (Provider as DevExpress.LookAndFeel.UserLookAndFeel)?.OwnerControl as Control;
					if(control != null) {
						Color transparentColor = DevExpress.LookAndFeel.LookAndFeelHelper.GetTransparentForeColor(Provider, control);
						if(transparentColor != Color.Empty)
							return transparentColor;
					}
				}
			}
			return base.GetSkinForeColor(e, isEnabled);
		}
		protected virtual bool CanDrawButtonSkinImage(ObjectInfoArgs e) {
			// In light style, the skin image is hidden in exactly Normal or Disabled state. In
			// exactly Selected state it is hidden only when a focus rectangle is shown. Every
			// other state, and every other style, draws it.
			if(Style == PaintStyles.Light) {
				if(e.State == ObjectState.Normal || e.State == ObjectState.Disabled) 
					return false;
				if(e.State == ObjectState.Selected) {
					var btnE = e as EditorButtonObjectInfoArgs;
					return !btnE.ShowFocusRectangle;
				}
			}
			return true;
		}
		protected bool IsUseLightPaint(ObjectInfoArgs e) {
			// Light paint applies when the state hides the skin image and no active draw context
			// re-enables it.
			return !CanDrawButtonSkinImage(e) && (DrawContext == null || !DrawContext.AllowDrawButtonSkinImage);
		}
	}
}
