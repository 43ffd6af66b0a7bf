/*
 * Copies the current skin's colors into the chat UI's color slots. Most slots come from a system
 * color translated through the skin, so the chat follows whichever skin is active. The danger tint
 * comes from the skin's named Danger color instead. GetBackColor returns the same translated
 * control background on its own.
 */
using System.Collections.Generic;
using System.Drawing;
using DevExpress.AIIntegration.Blazor.Chat.WebView;
using DevExpress.Skins;

namespace DevExpress.AIIntegration.WinForms.Chat {
    static class ChatSkinHelper {
        /// <summary>
        /// Writes through the dictionary indexer, so missing keys are added and existing ones
        /// overwritten. Keys not set here keep their old values.
        /// </summary>
        public static void UpdateColors(Dictionary<ChatUIColor, Color> colors, ISkinProvider provider) {
            var skin = DevExpress.Skins.CommonSkins.GetSkin(provider);
            var skinControl = skin.TranslateColor(SystemColors.Control);
            var skinControlText = skin.TranslateColor(SystemColors.ControlText);
            var skinWindow = skin.TranslateColor(SystemColors.Window);
            var skinWindowText = skin.TranslateColor(SystemColors.WindowText);
            var skinHighlight = skin.TranslateColor(SystemColors.Highlight);
            var skinHighlightText = skin.TranslateColor(SystemColors.HighlightText);
            var skinDanger = skin.Colors["Danger"];
            colors[ChatUIColor.ControlBackground] = skinControl;
            colors[ChatUIColor.ControlForeground] = skinControlText;
            colors[ChatUIColor.WindowBackground] = skinWindow;
            colors[ChatUIColor.WindowForeground] = skinWindowText;
            colors[ChatUIColor.WindowHighlightBackground] = skinHighlight;
            colors[ChatUIColor.WindowHighlightForeground] = skinHighlightText;
            // An alpha of 63 out of 255, about 25% opacity, keeps the control text RGB but fades
            // it.
            colors[ChatUIColor.ControlInactiveForeground] = Color.FromArgb(63, skinControlText);
            colors[ChatUIColor.WindowActiveBackground] = skinHighlight;
            colors[ChatUIColor.WindowActiveForeground] = skinHighlightText;
            colors[ChatUIColor.WindowInactiveBackground] = skinWindow;
            colors[ChatUIColor.WindowInactiveForeground] = skinWindowText;
            // An alpha of 51 out of 255, exactly 20% opacity, turns the Danger color into a light
            // tint for the background.
            colors[ChatUIColor.NotificationDangerBackground] = Color.FromArgb(51, skinDanger);
            colors[ChatUIColor.FileTypeText] = skinWindowText;
        }
        public static Color GetBackColor(ISkinProvider provider) {
            return DevExpress.Skins.CommonSkins.GetSkin(provider).TranslateColor(SystemColors.Control);
        }
    }
}
