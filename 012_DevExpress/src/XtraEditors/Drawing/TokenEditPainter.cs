/*
 * Paints a token editor: its background, border, focus rectangle and a row of tokens, or the null
 * text when that should be shown instead. At several stages an owning TokenEdit, when present, may
 * take over painting and end the default path. Each token is drawn as background, then glyph, then
 * description. Each part raises a custom-draw event whose arguments carry the default drawing as a
 * callback. The remaining methods choose skin elements and image indexes for token backgrounds and
 * close glyphs from the token state and the glyph state.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
    public class TokenEditPainter : BaseEditPainter {
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            TokenEditViewInfo viewInfo = (TokenEditViewInfo)info.ViewInfo;
            // Clipping is set to the editor bounds and restored in finally, so the clip is still
            // released on early returns after owner drawing or null text.
            var viewInfoClipInfo = info.Cache.ClipInfo.SaveAndSetClip(viewInfo.Bounds);
            try {
                base.DrawContent(info);
                TokenEdit owner = viewInfo.OwnerEdit;
                if(owner != null) {
                    // If the owner reports that it handled the content, neither the null text nor
                    // the tokens are drawn.
                    if(owner.ProcessDrawContent(info))
                        return;
                }
                if(viewInfo.ShouldDrawNullText) {
                    DrawNullText(info);
                    return;
                }
                // Visible tokens are drawn in list order, so later tokens paint over earlier ones
                // where their bounds overlap.
                for(int i = 0; i < viewInfo.VisibleItems.Count; i++) {
                    var tokenInfo = viewInfo.VisibleItems[i];
                    DoDrawToken(info, tokenInfo);
                }
            } finally {
                info.Cache.ClipInfo.RestoreClipRelease(viewInfoClipInfo);
            }
        }
        protected override bool ProcessDrawBackground(ControlGraphicsInfoArgs info) {
            // Without an owner edit the result is false, which leaves the base background logic in
            // charge.
            return ((TokenEditViewInfo)info.ViewInfo).OwnerEdit?.ProcessDrawBackground(info) ?? false;
        }
        protected override void DrawBorder(ControlGraphicsInfoArgs info) {
            TokenEditViewInfo viewInfo = (TokenEditViewInfo)info.ViewInfo;
            // A standalone editor in advanced mode draws no border here.
            if(viewInfo.OwnerEdit == null && viewInfo.RequestUseAdvancedMode()) {
                return;
            }
            if(viewInfo.OwnerEdit != null && viewInfo.OwnerEdit.ProcessDrawBorder(info)) {
                return;
            }
            base.DrawBorder(info);
        }
        protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
            TokenEditViewInfo viewInfo = info.ViewInfo as TokenEditViewInfo;
            if(viewInfo?.RequestUseAdvancedMode() == true) {
                // The skinned background is used in advanced mode for a standalone editor or for
                // one showing an error icon, and only when DrawBackgroundSkinElement is set. In
                // every other case the base background is drawn.
                if(viewInfo.OwnerEdit == null || !viewInfo.ErrorIconBounds.IsEmpty) {
                    if(viewInfo.DrawBackgroundSkinElement) {
                        viewInfo.BackgroundPainter.Draw(info.Cache, info.ViewInfo.BorderRect);
                        return;
                    }
                }
            }
            base.DrawBackgroundCore(info);
        }
        protected override void DrawFocusRectCore(ControlGraphicsInfoArgs info) {
            TokenEditViewInfo viewInfo = info.ViewInfo as TokenEditViewInfo;
            if(viewInfo.OwnerEdit != null && viewInfo.OwnerEdit.ProcessDrawFocusRect(info))
                return;
            base.DrawFocusRectCore(info);
        }
        protected virtual void DoDrawToken(ControlGraphicsInfoArgs info, TokenEditTokenInfo tokenInfo) {
            // The glyph is drawn before the description text.
            DoDrawBackground(info, tokenInfo);
            DoDrawGlyph(info, tokenInfo);
            DoDrawDescription(info, tokenInfo);
        }
        protected virtual void DoDrawBackground(ControlGraphicsInfoArgs info, TokenEditTokenInfo tokenInfo) {
            var viewInfo = (TokenEditViewInfo)info.ViewInfo;
            var customDrawArgs = new TokenEditCustomDrawTokenBackgroundEventArgs(info.Cache, tokenInfo.Bounds, tokenInfo.Token.Description, tokenInfo.Token.Value, tokenInfo);
            // The stock drawing is stored on the args, the event is raised, and then DefaultDraw
            // is called through the args.
            customDrawArgs.SetDefaultDraw(args => {
                // Normal and disabled tokens get no background. Only other states, such as hot or
                // selected, show one.
                if(tokenInfo.State == ObjectState.Normal || tokenInfo.State == ObjectState.Disabled)
                    return;
                ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, GetBackgroundInfo(viewInfo, tokenInfo));
            });
            viewInfo.Item.RaiseCustomDrawTokenBackground(customDrawArgs);
            customDrawArgs.DefaultDraw();
        }
        protected virtual DevExpress.Skins.SkinElementInfo GetBackgroundInfo(TokenEditViewInfo viewInfo, TokenEditTokenInfo tokenInfo) {
            var element = viewInfo.GetEditorSkinElement(DevExpress.Skins.EditorsSkins.SkinTokenEdit);
            // Falls back to the common highlighted-item element when the skin has no token edit
            // element.
            if(element == null)
                element = viewInfo.GetCommonSkinElement(DevExpress.Skins.CommonSkins.SkinHighlightedItem);
            var imageIndex = 0;
            var skinInfo = new DevExpress.Skins.SkinElementInfo(element, tokenInfo.Bounds);
            if((tokenInfo.State & ObjectState.Hot) != 0)
                imageIndex = 0;
            // Selected is checked last, so a token that is both hot and selected uses image 1.
            // Every other case uses 0.
            if((tokenInfo.State & ObjectState.Selected) != 0)
                imageIndex = 1;
            skinInfo.ImageIndex = imageIndex;
            return skinInfo;
        }
        protected virtual void DoDrawDescription(ControlGraphicsInfoArgs info, TokenEditTokenInfo tokenInfo) {
            TokenEditViewInfo viewInfo = (TokenEditViewInfo)info.ViewInfo;
            var customDrawArgs = new TokenEditCustomDrawTokenTextEventArgs(info.Cache, tokenInfo.Bounds, tokenInfo.Token.Description, tokenInfo.Token.Value, tokenInfo);
            customDrawArgs.SetDefaultDraw(args => {
                DevExpress.Utils.AppearanceObject ao = tokenInfo.PaintAppearance;
                // The description is drawn without wrapping, in DescriptionBounds, using the
                // token's own appearance.
                ao.DrawString(info.Cache, tokenInfo.Description, tokenInfo.DescriptionBounds, ao.GetStringFormat(DevExpress.Utils.TextOptions.DefaultOptionsNoWrapEx));
            });
            viewInfo.Item.RaiseCustomDrawTokenText(customDrawArgs);
            customDrawArgs.DefaultDraw();
        }
        protected virtual void DoDrawGlyph(ControlGraphicsInfoArgs info, TokenEditTokenInfo tokenInfo) {
            TokenEditViewInfo viewInfo = (TokenEditViewInfo)info.ViewInfo;
            var customDrawArgs = new TokenEditCustomDrawTokenGlyphEventArgs(info.Cache, tokenInfo.GlyphBounds, tokenInfo.Bounds, tokenInfo.Token.Description, tokenInfo.Token.Value, tokenInfo);
            customDrawArgs.SetDefaultDraw(args => {
                // Turning ShowTokenGlyph off suppresses the default glyph, but the event is still
                // raised.
                if(viewInfo.Item.ShowTokenGlyph) {
                    ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, GetGlyphInfo(viewInfo, tokenInfo));
                }
            });
            viewInfo.Item.RaiseCustomDrawTokenGlyph(customDrawArgs);
            customDrawArgs.DefaultDraw();
        }
        protected virtual void DrawNullText(ControlGraphicsInfoArgs info) {
            var viewInfo = info.ViewInfo as TokenEditViewInfo;
            var ao = viewInfo.PaintAppearance;
            // The string format comes from the appearance's text options, resolved against the
            // view info's default options.
            ao.DrawString(info.Cache, viewInfo.NullText, viewInfo.TextRect, ao.GetForeBrush(info.Cache), ao.GetTextOptions().GetStringFormat(info.ViewInfo.DefaultTextOptions));
        }
        protected virtual DevExpress.Skins.SkinElementInfo GetGlyphInfo(TokenEditViewInfo viewInfo, TokenEditTokenInfo tokenInfo) {
            var element = GetGlyphSkinElement(viewInfo, tokenInfo.State);
            var skinInfo = new DevExpress.Skins.SkinElementInfo(element);
            skinInfo.ImageIndex = GetGlyphImageIndex(viewInfo, tokenInfo);
            skinInfo.Bounds = tokenInfo.GlyphBounds;
            return skinInfo;
        }
        protected internal DevExpress.Skins.SkinElement GetGlyphSkinElement(TokenEditViewInfo viewInfo, ObjectState objectState) {
            // When no close button element exists, the navigator skin element is used for the
            // glyph.
            return GetTokenEditCloseButtonElement(viewInfo, objectState) ?? viewInfo.GetEditorSkinElement(DevExpress.Skins.EditorsSkins.SkinNavigator);
        }
        protected internal DevExpress.Skins.SkinElement GetTokenEditCloseButtonElement(TokenEditViewInfo viewInfo, ObjectState objectState) {
            // The selected variant applies to a selected token. It also applies to every token of
            // a grid cell that is selected while the grid has focus but the editor itself does
            // not. If the skin has no selected variant, the plain close button element is used.
            if(objectState.HasFlag(ObjectState.Selected) || (viewInfo.InplaceType == Controls.InplaceType.Grid && viewInfo.IsCellSelected && viewInfo.IsGridFocused && !viewInfo.Focused)) {
                return viewInfo.GetEditorSkinElement(DevExpress.Skins.EditorsSkins.SkinTokenEditCloseButtonSelected) ??
                    viewInfo.GetEditorSkinElement(DevExpress.Skins.EditorsSkins.SkinTokenEditCloseButton);
            }
            return viewInfo.GetEditorSkinElement(DevExpress.Skins.EditorsSkins.SkinTokenEditCloseButton);
        }
        protected virtual int GetGlyphImageIndex(TokenEditViewInfo viewInfo, TokenEditTokenInfo tokenInfo) {
            var skinElement = GetTokenEditCloseButtonElement(viewInfo, tokenInfo.State);
            // Without a close button element the index is 10, which pairs with the navigator
            // element chosen by GetGlyphSkinElement for the same state.
            if(skinElement == null)
                return 10;
            var skinImage = skinElement.Image ?? skinElement.Glyph;
            // Disabled tokens and single-image elements always use image 0.
            if(tokenInfo.State == ObjectState.Disabled) {
                return 0;
            }
            if(skinImage.ImageCount == 1)
                return 0;
            // A three-image element is indexed by glyph state alone: normal 0, hot 1, pressed 2.
            // Any other glyph state falls through to the general rules below.
            if(skinImage.ImageCount == 3) {
                if(tokenInfo.GlyphState == ObjectState.Normal) return 0;
                if((tokenInfo.GlyphState & ObjectState.Pressed) != 0) return 2;
                if((tokenInfo.GlyphState & ObjectState.Hot) != 0) return 1;
            }
            // For other strips, a normal token uses 0. A selected token uses 4 for a normal glyph,
            // 6 for a pressed one and 5 for a hot one. Any other token uses 1 for a normal glyph,
            // 3 for a pressed one and 2 otherwise. For example, a hot, unselected token with a
            // pressed glyph returns 3.
            if(tokenInfo.State == ObjectState.Normal) return 0;
            if((tokenInfo.State & ObjectState.Selected) != 0) {
                if(tokenInfo.GlyphState == ObjectState.Normal) return 4;
                if((tokenInfo.GlyphState & ObjectState.Pressed) != 0) return 6;
                if((tokenInfo.GlyphState & ObjectState.Hot) != 0) return 5;
            }
            if(tokenInfo.GlyphState == ObjectState.Normal) return 1;
            if((tokenInfo.GlyphState & ObjectState.Pressed) != 0) return 3;
            return 2;
        }
    }
}
