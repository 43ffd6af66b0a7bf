/*
 * Highlights CSS with a single regular expression. Each match is a selector list, a '{', a run of
 * "name: value;" declarations and a '}'. The captures of the class, attribute and attributeValue
 * groups from every match become colored ranges. A rule that does not fit the pattern, such as a
 * value without a closing ';', is not colored.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using System.Drawing;
    using System.Threading;
    using System.Text.RegularExpressions;
    using System;
    using DevExpress.Data;
    using DevExpress.Data.Filtering.Helpers;
    using DevExpress.Data.Utils.ServiceModel;
    using DevExpress.Skins;
    using DevExpress.Utils.Localization.Internal;
    using TextBlockPaintStyle = TextEdit.TextBlockPaintStyle;
    using DevExpress.LookAndFeel;
    using DevExpress.Utils.Extensions;

    class RegexCssHighlighter : SyntaxHighlighterBase {
        /// <summary>
        /// With ExplicitCapture, only named groups capture, so the plain parentheses in the pieces
        /// below add no captures.
        /// </summary>
        const RegexOptions DefaultOptions = RegexOptions.ExplicitCapture | RegexOptions.IgnorePatternWhitespace;

        string _classes;

        /// <summary>
        /// A selector is word characters, dots, colons and hyphens, such as ".btn:hover".
        /// </summary>
        const string _class = @"(?'class'[\w\.\:-]+)";
        const string _whiteSpace1 = @"(?'ws1'\s*?)";
        const string _openBracket = @"(?'openBracket'{)";
        /// <summary>
        /// The atomic group opened here is closed by the final ')' of _attributes, so the
        /// whitespace and each declaration repeat together under its '*'.
        /// </summary>
        const string _whiteSpace2 = @"(?>(?!=[\/\?]?>)(?'ws2'\s*?)";
        /// <summary>
        /// The attributeValue group spans from the colon through the ';' and trailing blanks. For
        /// "color: red; ", attributeName is "color" and attributeValue is ": red; ".
        /// </summary>
        const string _attributes = @"(?'attribute'(?'attributeName'[\w-]+)(?'attributeValue'(\s*:\s*(?:[\w\s*\-,.'!#@%()]+;\s*)))))*";
        const string _whiteSpace3 = @"(?'ws3'\s*?)";
        const string _closeBracket = @"(?'closeBracket'\})";

        Color ColorClass;
        Color ColorAttribute;
        Color ColorAttributeValue;

        public RegexCssHighlighter(SyntaxEdit editor) : base(editor) {
            // Comma-separated selectors repeated as one atomic group. For "h1, .a {", the class
            // group captures "h1" and ".a".
            _classes = string.Format(@"(?>{0}(\s*,\s*{0})*)+", _class);
        }

        string MarkupPattern { get { return _classes + _whiteSpace1 + _openBracket + _whiteSpace2 + _attributes + _whiteSpace3 + _closeBracket; } }
        public override HighlightResult Process(object state) {
            HighlightTaskInput input = state as HighlightTaskInput;
            string inputText = input.InputText;
            var token = input.Token;
            token.ThrowIfCancellationRequested();
            MatchCollection markup = Regex.Matches(inputText, MarkupPattern, DefaultOptions);
            HighlightResult result = new HighlightResult();
            result.Lines = StringHelper.SplitToLines(inputText);
            for(int i = 0; i < markup.Count; i++) {
                Match groups = markup[i];
                token.ThrowIfCancellationRequested();
                // Class, whole-declaration and value ranges are added for each match in that
                // order. The attribute ranges cover the value ranges.
                CreateCaptures(result, inputText, groups.Groups["class"].Captures, ColorClass, token);
                CreateCaptures(result, inputText, groups.Groups["attribute"].Captures, ColorAttribute, token);
                CreateCaptures(result, inputText, groups.Groups["attributeValue"].Captures, ColorAttributeValue, token);
            }
            token.ThrowIfCancellationRequested();
            return result;
        }

        void CreateCaptures(HighlightResult result, string text, CaptureCollection captures, Color foreColor, CancellationToken token) {
            for(int i = 0; i < captures.Count; i++) {
                token.ThrowIfCancellationRequested();
                System.Text.RegularExpressions.Capture cap = captures[i];
                AddCapture(result, text, cap.Index, cap.Length, foreColor, Color.Empty);
            }
        }

        public override void UpdateColors(UserLookAndFeel laf) {
            Color questionColor = DevExpress.Utils.Colors.DXSkinColorHelper.GetDXSkinColor(DXSkinColors.ForeColors.Question, laf);
            Color criticalColor = DevExpress.Utils.Colors.DXSkinColorHelper.GetDXSkinColor(DXSkinColors.ForeColors.Critical, laf);
            Color warningColor = DevExpress.Utils.Colors.DXSkinColorHelper.GetDXSkinColor(DXSkinColors.ForeColors.Warning, laf);
            // Until UpdateColors runs, these fields hold the default Color.
            ColorClass = questionColor;
            ColorAttribute = warningColor;
            ColorAttributeValue = questionColor;
        }
    }
}
