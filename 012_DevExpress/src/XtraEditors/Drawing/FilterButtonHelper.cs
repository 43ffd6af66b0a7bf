/*
 * Provides the layout objects and painters for the grid column filter button, plus two skinned
 * editor-button painters. GridBaseFilterButtonInfoArgs wraps its own glyph-kind button and carries
 * the filter flag, caption, parent object and the icon and text rectangles that painters write and
 * read. FilterButtonHelper chooses a painter from an explicit border style or from the active
 * look-and-feel. GridFilterButtonPainter wraps an editor-button painter, changing bounds and state
 * only for the duration of a draw. The check and dropdown painters adjust image index, fore color,
 * glyph, skin element and color matrix for pressed or split buttons.
 */
namespace DevExpress.XtraEditors.Drawing {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using DevExpress.Skins;
	using DevExpress.Utils;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.LookAndFeel;

	/// <summary>
	/// The smart skin painter checks for this exact type to pick the in-header search element and
	/// to center the icon vertically.
	/// </summary>
	public class GridInColumnFilterButtonInfoArgs : GridBaseFilterButtonInfoArgs {
        public GridInColumnFilterButtonInfoArgs() { }
	}

	public class GridFilterButtonInfoArgs : GridBaseFilterButtonInfoArgs {
        public GridFilterButtonInfoArgs() { }
    }

	public class GridBaseFilterButtonInfoArgs : EditorButtonObjectInfoArgs, ISupportObjectInfo, IDrawElementInfoSize {
	    /// <summary>
	    /// Each args instance gets a new FilterButton, so the button and its appearance are never
	    /// shared between instances.
	    /// </summary>
	    public GridBaseFilterButtonInfoArgs() : base( new FilterButton() ) {}

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool StretchVertical { get; set; }

        sealed class FilterButton : EditorButton {
            /// <summary>
            /// C# runs field initializers before the base constructor, so CreateAppearance returns
            /// this object even if the base constructor calls it.
            /// </summary>
            readonly FrozenAppearance appearance = new FrozenAppearance();

            public FilterButton() : base(ButtonPredefines.Glyph) { }

            protected sealed override AppearanceObject CreateAppearance() {
                return appearance;
            }
        }

        AppearanceObject textAppearance;
        /// <summary>
        /// Falls back to the button Appearance until a value is assigned; assigning null brings the
        /// fallback back.
        /// </summary>
        public AppearanceObject TextAppearance { 
            get { return textAppearance != null ? textAppearance : Appearance; }
            set { textAppearance = value; }
        }
        public bool Filtered { get; set; }

        /// <summary>
        /// Moves TextBounds along with the base content, but skips an empty-sized text rectangle;
        /// IconBounds is not moved here.
        /// </summary>
        public override void OffsetContent(int x, int y) {
            base.OffsetContent(x, y);
            if(TextBounds.Size.IsEmpty) return;
            Rectangle rTextBounds = TextBounds;
            rTextBounds.Offset(x, y);
            TextBounds = rTextBounds;
        }

        public Rectangle IconBounds { get; set; } 
        public Rectangle TextBounds { get; set; }
        public string Text { get; set; }
        public virtual ObjectInfoArgs ParentObject { get; set; }
        /// <summary>
        /// Filled by the smart skin painter's minimum-size calculation and used as the icon size
        /// during layout.
        /// </summary>
        public Size MinimumSize { get; internal set; }

        protected sealed override AppearanceObject CreateAppearance(AppearanceObject buttonAppearance, AppearanceDefault defaultAppearance) {
            return new FrozenAppearance(buttonAppearance, defaultAppearance);
        }
    }

	public class SkinCheckButtonPainter : StyledSkinEditorButtonPainter {
		public SkinCheckButtonPainter(DevExpress.Skins.ISkinProvider provider ) : base( provider ) {}
		public SkinCheckButtonPainter(DevExpress.Skins.ISkinProvider provider, PaintStyles paintStyle ) : base(provider, paintStyle ) {}
		/// <summary>
		/// Pressed and selected uses frame 8 only when the skin image has at least nine frames, and
		/// frame 5 otherwise; pressed alone uses frame 5; unpressed keeps the base index.
		/// </summary>
		protected override void UpdateButtonInfo(ObjectInfoArgs e) { 
			base.UpdateButtonInfo(e);
			EditorButtonObjectInfoArgs ee = e as EditorButtonObjectInfoArgs;
			ObjectState state = ee.State;
			if((state & ObjectState.Pressed) != 0) {
				if((state & ObjectState.Selected) != 0) {
					DevExpress.Skins.SkinImage im = info.Element != null ? info.Element.Image: null;
					if(im != null && im.ImageCount > 8) {
						info.ImageIndex = 8; return;
					}
					info.ImageIndex = 5;
				}
				else info.ImageIndex = 5;
			}
		}
		/// <summary>
		/// For pressed buttons that are not built-in, the skin's pressed check-button color
		/// replaces the fore color only while the appearance still holds the skin default or
		/// ControlText, so a custom color is kept; an empty skin color falls through to the base.
		/// </summary>
		protected internal override Color GetForeColor(EditorButtonObjectInfoArgs e) {
			if(!e.BuiltIn && (e.State & ObjectState.Pressed) != 0 ){
				Color clr = GetButtonSkinElement().GetForeColor(e.State, false);
				if(e.Appearance.ForeColor == clr || e.Appearance.ForeColor == SystemColors.ControlText) {
					Color color = GetButtonSkinColor(CommonSkins.SkinCheckButtonPressedForeColor);
					if(color != Color.Empty) return color;
				}
			}
			return base.GetForeColor(e);
		}

		/// <summary>
		/// A pressed button shows the checked image of its glyph, scaled by the cache scale factor
		/// when a cache exists.
		/// </summary>
		protected override Image GetGlyphImage(EditorButtonObjectInfoArgs e) {
			if((e.State & ObjectState.Pressed) != 0) 
				return e.Button.GetCheckedDisplayImage(GetSkinProvider(e), e.State, e.Cache?.ScaleFactor);
			return base.GetGlyphImage(e);
		}
	}

    public class GridFilterButtonPainter : ObjectPainter {
        EditorButtonPainter buttonPainter;
        public GridFilterButtonPainter(EditorButtonPainter buttonPainter) {
            this.buttonPainter = buttonPainter;
        }
        public EditorButtonPainter ButtonPainter { get { return buttonPainter; } }
        /// <summary>
        /// Height becomes at least width minus 2: a 18x14 minimum gives 18x16, and the XP painter
        /// adds 2 more, giving 18x18.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            Rectangle res = ButtonPainter.CalcObjectMinBounds(e);
            res.Height = Math.Max(res.Width-2, res.Height);
            if(IsXPPainter) res.Height += 2;
            return res;
        }
        protected virtual bool IsXPPainter { get { return ButtonPainter is WindowsXPEditorButtonPainter; } }
        public override void DrawObject(ObjectInfoArgs e) {
            GridBaseFilterButtonInfoArgs args = e as GridBaseFilterButtonInfoArgs;
            Rectangle bounds = e.Bounds;
            // On XP the button is drawn 1 pixel shorter at top and bottom; the original bounds
            // come back in the finally block.
            if(IsXPPainter) {
                e.Bounds = Rectangle.Inflate(bounds, 0, -1);
            }
            try {
                // An unfiltered XP button in Normal state is drawn as Disabled; only Bounds is
                // restored afterwards, so this state change stays on e.
                if(!args.Filtered && IsXPPainter && e.State == ObjectState.Normal)
                    e.State = ObjectState.Disabled;
                ButtonPainter.DrawObject(e);
            }
            finally {
                e.Bounds = bounds;
            }
        }
    }
    public class Office2003GridFilterButtonPainter : GridFilterButtonPainter {
        public Office2003GridFilterButtonPainter() : base(EditorButtonHelper.GetPainter(BorderStyles.Office2003)) {
        }
        /// <summary>
        /// After the base draw Bounds is back to full size, so the highlight outline is drawn
        /// around the whole area, and only in Normal state.
        /// </summary>
        public override void DrawObject(ObjectInfoArgs e) {
            base.DrawObject(e);
            Rectangle clipRect = e.Bounds;
            if(e.State == ObjectState.Normal)
                e.Paint.DrawRectangle(e.Graphics, SystemPens.Highlight, clipRect);
        }
    }
    public class SkinGridFilterButtonPainter : GridFilterButtonPainter {
        public SkinGridFilterButtonPainter(DevExpress.Skins.ISkinProvider provider) : base(new SkinFilterEditorButtonPainter(provider)) { }
        class SkinFilterEditorButtonPainter : SkinEditorButtonPainter {
            public SkinFilterEditorButtonPainter(DevExpress.Skins.ISkinProvider provider) : base(provider) { }
            protected override bool IsCustomContent(ButtonPredefines kind) {
                return false;
            }
            /// <summary>
            /// The active skin element is used while a filter is applied, the plain one otherwise;
            /// the cast requires filter-button args.
            /// </summary>
            protected override DevExpress.Skins.SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
                GridBaseFilterButtonInfoArgs args = (GridBaseFilterButtonInfoArgs)(object)e;
                return DevExpress.Skins.GridSkins.GetSkin(Provider)[args.Filtered ? DevExpress.Skins.GridSkins.SkinFilterButtonActive : DevExpress.Skins.GridSkins.SkinFilterButton];
            }
        }
    }
    public class FilterButtonHelper {
        static public ObjectPainter GetPainter(BorderStyles style) {
            return GetPainter(style, null);
        }
        static public ObjectPainter GetPainter(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) {
            return GetPainter(BorderStyles.Default, lookAndFeel);
        }
        /// <summary>
        /// Default resolves through the look-and-feel (UserLookAndFeel.Default when null); an
        /// explicit Office2003 style ignores the look-and-feel; every other style wraps the
        /// matching editor-button painter.
        /// </summary>
        static public ObjectPainter GetPainter(BorderStyles style, DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) {
            if(style == BorderStyles.Default) {
                if(lookAndFeel == null) lookAndFeel = DevExpress.LookAndFeel.UserLookAndFeel.Default;
                switch (lookAndFeel.ActiveStyle) {
                    case DevExpress.LookAndFeel.ActiveLookAndFeelStyle.Office2003:
                        return new Office2003GridFilterButtonPainter();
                    case DevExpress.LookAndFeel.ActiveLookAndFeelStyle.Skin:
                        return new SkinGridFilterButtonPainter(lookAndFeel);
                    default:
                        return new GridFilterButtonPainter(EditorButtonHelper.GetPainter(style, lookAndFeel));
                }
            }
            if(style == BorderStyles.Office2003)
                return new Office2003GridFilterButtonPainter();
            return new GridFilterButtonPainter(EditorButtonHelper.GetPainter(style, lookAndFeel));
        }
        /// <summary>
        /// Skin and Office2003 styles get their own smart painters; all other active styles get the
        /// flat one.
        /// </summary>
        static public ObjectPainter GetSmartPainter(LookAndFeel.UserLookAndFeel lookAndFeel) {
            if(lookAndFeel == null) lookAndFeel = DevExpress.LookAndFeel.UserLookAndFeel.Default;
            ActiveLookAndFeelStyle style = lookAndFeel.ActiveStyle;
            switch(style) {
                case ActiveLookAndFeelStyle.Skin:
                    return new GridSmartSkinFilterButtonPainter(lookAndFeel);
                case ActiveLookAndFeelStyle.Office2003:
                    return new GridSmartOffice2003FilterButtonPainter();
            }
            return new GridSmartFlatFilterButtonPainter();
        }
    }

	public class SkinDropDownButtonPainter : StyledSkinEditorButtonPainter {
		public SkinDropDownButtonPainter(DevExpress.Skins.ISkinProvider provider ) : base( provider ) {}
		public SkinDropDownButtonPainter(DevExpress.Skins.ISkinProvider provider, PaintStyles paintStyle ) : base(provider, paintStyle ) {}
		/// <summary>
		/// Only DropDown buttons use the skin's own content; every other kind is treated as custom
		/// content.
		/// </summary>
		protected override bool IsCustomContent(ButtonPredefines kind) {
			return kind != ButtonPredefines.DropDown;
		}

		/// <summary>
		/// Recoloring applies only to enabled DropDown buttons when light paint is in use.
		/// </summary>
		bool CanUseLightPaintDropDownGlyphSkinning(EditorButtonObjectInfoArgs e) { return e.Button.Kind == ButtonPredefines.DropDown && IsUseLightPaint(e) && ((e.State & ObjectState.Disabled) == 0); }

		protected override DevExpress.Skins.SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind){
            // A dropdown button without its split part visible uses the base element; otherwise
            // Combo and DropDown map to the two dropdown-button elements and other kinds get null.
            if(e is DropDownButtonObjectInfoArgs dropDownInfo && !dropDownInfo.ViewInfo.OwnerControl.IsSplitButtonVisible) 
                return base.GetSkinElement(e, kind);
            if(kind == ButtonPredefines.Combo) 
                return DevExpress.Skins.CommonSkins.GetSkin(Provider)[DevExpress.Skins.CommonSkins.SkinDropDownButton1];
			if(kind == ButtonPredefines.DropDown)
				return DevExpress.Skins.CommonSkins.GetSkin(Provider)[DevExpress.Skins.CommonSkins.SkinDropDownButton2];
			return null;
		}
		protected override void DrawButton(ObjectInfoArgs e) {
			EditorButtonObjectInfoArgs ee = e as EditorButtonObjectInfoArgs;
			if(CanUseLightPaintDropDownGlyphSkinning(ee)) {
				var foreClr = GetForeColor(ee);

				// The current matrix is saved, replaced by one that tints the glyph with the fore
				// color and its alpha, and put back after the base draw.
				var backColorMatrix = info.ColorMatrix;
				info.ColorMatrix = ImageColorizer.GetColorMatrix(foreClr, foreClr.A);

				base.DrawButton(e);

				info.ColorMatrix = backColorMatrix;
			}
			else 
						base.DrawButton(e);
		}
		/// <summary>
		/// Draws nothing, so no separate arrow is painted over the skinned button.
		/// </summary>
		protected override void DrawArrow(EditorButtonObjectInfoArgs e, Rectangle rect) {
			return;
		}
	}
}
