/*
 * Colors HTML markup for the syntax editor and records its tag structure for bracket-style
 * highlighting and class lookup. Process walks the text once with a small state machine, adding
 * colored captures and building a tree of open and close tag elements, linked to each other and
 * kept per line in result.Document. Current and CurrentNonClosable on the result track the
 * innermost open tag and the last void tag, and receive each tag's attributes and length. The
 * cursor and hot-track methods later look up a tag name on a line and highlight its matching pair.
 * GetClasses and GetTemplates rerun Process and pull names out of class, dx-class, id and
 * itemtemplate values.
 */
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
namespace DevExpress.XtraEditors.SyntaxEditor
{
    public class HtmlMarkupHighlighter : SyntaxHighlighterBase
    {
        /// <summary>
        /// Parser position: Tag is inside a tag after its name, Attribute is just after an
        /// attribute name, AttributeValue is after '=', FieldString is after a '$' in text, and
        /// FieldName is inside the following '{'. None, FieldString and FieldName all share
        /// Process's default branch.
        /// </summary>
        public enum ParseState
        {
            None,
            Tag,
            Attribute,
            AttributeValue,
            FieldString,
            FieldName
        }
        /// <summary>
        /// Void element names, compared in lower case; opening one of these makes it
        /// CurrentNonClosable instead of Current, so no closing tag is expected for it.
        /// </summary>
        static string[] nonClosableTags = new string[] {
            "area",
            "base",
            "basefont",
            "br",
            "col",
            "command",
            "embed",
            "frame",
            "hr",
            "img",
            "input",
            "isindex",
            "keygen",
            "link",
            "meta",
            "param",
            "source",
            "track",
            "wbr",
        };
        /// <summary>
        /// Attribute names, in lower case, that may appear without "=value"; any other attribute
        /// name not followed by '=' is recolored with ColorError.
        /// </summary>
        static string[] boolAttributes = new string[] {
            "hidden",
            "reversed",
        };
        /// <summary>
        /// Draws a block's text underlined, using the editor's default font, inside the bounds of
        /// the block's first segment.
        /// </summary>
        internal class HtmlUnderlinePainter : TextEdit.TextEditBlockPainter
        {
            public override bool DrawForeground(TextEdit.Block block)
            {
                // With no segments there is no bounds to draw into, so it returns false without
                // drawing.
                if (block.Segments.Length == 0)
                    return false;
                // The underlined font is built for each draw and disposed as soon as the string is
                // drawn.
                using (Font font = new Font(Repository.RepositoryItemSyntaxEdit.defaultFont, FontStyle.Underline))
                {
                    DrawString(block.Text, font, block.Segments[0].Bounds, block.ForeColor);
                }
                return true;
            }
        }
        public HtmlMarkupHighlighter(SyntaxEdit owner)
            : base(owner)
        {
        }
        /// <summary>
        /// Reads every color role from the current skin through GetSkinColor, passing a standard
        /// fore color alongside each setting; open tag, separator, close tag and attribute value
        /// all read the same operator setting.
        /// </summary>
        public override void UpdateColors(UserLookAndFeel laf)
        {
            ColorOpenTag = GetSkinColor(EditorsSkins.OptSyntaxEditOperatorColor, DXSkinColors.ForeColors.Question);
            ColorSeparator = GetSkinColor(EditorsSkins.OptSyntaxEditOperatorColor, DXSkinColors.ForeColors.Question);
            ColorCloseTag = GetSkinColor(EditorsSkins.OptSyntaxEditOperatorColor, DXSkinColors.ForeColors.Question);
            ColorTag = GetSkinColor(EditorsSkins.OptSyntaxEditKeywordColor, DXSkinColors.ForeColors.Information);
            ColorAttribute = GetSkinColor(EditorsSkins.OptSyntaxEditAttributeColor, DXSkinColors.ForeColors.Warning);
            ColorAttributeValue = GetSkinColor(EditorsSkins.OptSyntaxEditOperatorColor, DXSkinColors.ForeColors.Question);
            ColorError = GetSkinColor(EditorsSkins.OptSyntaxEditErrorColor, DXSkinColors.ForeColors.Critical);
            ColorComment = GetSkinColor(EditorsSkins.OptSyntaxEditDisabledColor, DXSkinColors.ForeColors.DisabledText);
        }
        /// <summary>
        /// These stay at default(Color), which is Color.Empty, until UpdateColors has run.
        /// </summary>
        protected Color ColorOpenTag { get; private set; }
        protected Color ColorSeparator { get; private set; }
        protected Color ColorCloseTag { get; private set; }
        protected Color ColorTag { get; private set; }
        protected Color ColorAttribute { get; private set; }
        protected Color ColorAttributeValue { get; private set; }
        protected Color ColorError { get; private set; }
        protected Color ColorComment { get; private set; }
        
        /// <summary>
        /// Depth-first search that returns the deepest element containing the position, or null
        /// when root itself does not contain it.
        /// </summary>
        HtmlHighlightElement GetContainedTag(HtmlHighlightElement root, int lineIndex, int charIndex)
        {
            if (root == null)
                return null;
            if (!root.Contains(lineIndex, charIndex))
                return null;
            // Children are tried before root is returned, so the innermost match wins over its
            // ancestors.
            for (int i = 0; i < root.Children.Count; i++)
            {
                HtmlHighlightElement item = (HtmlHighlightElement)root.Children[i];
                HtmlHighlightElement x = GetContainedTag(item, lineIndex, charIndex);
                if (x != null)
                    return x;
            }
            return root;
        }
        /// <summary>
        /// Tries each root in order and stops at the first one whose subtree contains the position.
        /// </summary>
        internal HtmlHighlightElement GetContainedTag(HtmlHighlightResult result, int lineIndex, int charIndex)
        {
            HtmlHighlightElement x = null;
            // The assignment sits in the loop's increment, so x is computed for root i before i
            // moves on, and the x == null test ends the loop right after a hit.
            for (int i = 0; i < result.Roots.Count && x == null; x = GetContainedTag(result.Roots[i], lineIndex, charIndex), i++)
                ;
            return x;
        }
        /// <summary>
        /// Finds an element on the line that ends just before the cursor; lineIndex must be inside
        /// Document because it is not range-checked here.
        /// </summary>
        internal HtmlHighlightElement GetTagBeforeCursor(HtmlHighlightResult result, int lineIndex, int charIndex)
        {
            if (result.Document == null)
                return null;
            List<HtmlHighlightElement> line = result.Document[lineIndex];
            for (int i = 0; i < line.Count; i++)
            {
                HtmlHighlightElement obj = line[i];
                int start = obj.ColumnIndex;
                int end = obj.ColumnIndex + obj.Length;
                // end is exclusive, so charIndex == end + 1 is one column past it: for "<div>" at
                // line start, ColumnIndex 1 and Length 3 give end 4 (the '>'), which matches
                // charIndex 5, the column right after '>'.
                if (start < charIndex && charIndex == end + 1)
                    return obj;
            }
            return null;
        }
        /// <summary>
        /// Returns the first element on the line whose span covers charIndex, counting both ends;
        /// lineIndex is not range-checked.
        /// </summary>
        internal HtmlHighlightElement GetElementUnderCursor(HtmlHighlightResult result, int lineIndex, int charIndex)
        {
            if (result.Document == null)
                return null;
            List<HtmlHighlightElement> line = result.Document[lineIndex];
            for (int i = 0; i < line.Count; i++)
            {
                HtmlHighlightElement obj = line[i];
                int start = obj.ColumnIndex;
                int end = obj.ColumnIndex + obj.Length;
                if (start <= charIndex && charIndex <= end)
                    return obj;
            }
            return null;
        }
        /// <summary>
        /// Returns the first element on the line whose name, widened one column to the left, covers
        /// charIndex; out-of-range lines give null.
        /// </summary>
        internal HtmlHighlightElement GetTagNameUnderCursor(HtmlHighlightResult result, int lineIndex, int charIndex)
        {
            if (result.Document == null || lineIndex >= result.Document.Length)
                return null;
            List<HtmlHighlightElement> line = result.Document[lineIndex];
            for (int i = 0; i < line.Count; i++)
            {
                HtmlHighlightElement obj = line[i];
                // The span starts one column before the name, so the '<' of "<div" or the '/' of
                // "</div" counts; it is clamped at 0 for a name at column 0.
                int start = Math.Max(0, obj.ColumnIndex - 1);
                int end = start + obj.Text.Length + 1;
                // Example: "div" at ColumnIndex 1 gives start 0 and end 4, matching columns 0
                // through 3, which is "<div".
                if (start <= charIndex && end > charIndex)
                    return obj;
            }
            return null;
        }

        /// <summary>
        /// Runs one pass over the whole text; each branch either advances index or changes state so
        /// the next pass through the loop advances it.
        /// </summary>
        public override HighlightResult Process(object st)
        {
            var task = st as HighlightTaskInput;
            string text = task.InputText;
            var token = task.Token;
            // A cancelled token makes the method return null here, in the loop and after it, so
            // callers must handle a null result.
            if (IsCancelled(token))
                return null;
            HtmlHighlightResult result = new HtmlHighlightResult();
            // Lines must be split before any element is added, since GetHtmlLine sizes Document
            // from this count.
            result.Lines = StringHelper.SplitToLines(text);
            int index = 0;
            ParseState state = ParseState.None;
            while (index < text.Length)
            {
                if (IsCancelled(token))
                    return null;
                if (index >= text.Length)
                    break;
                // Any '>' that reaches the main loop ends the current tag in every state, records
                // the open tag's length and resets to None; quoted values and comments are
                // consumed whole elsewhere, so a '>' inside them does not get here.
                if (text[index] == '>')
                {
                    AddCapture(result, text, index, 1, ColorCloseTag);
                    SetCurrentLength(result, index);
                    index++;
                    state = ParseState.None;
                    continue;
                }
                switch (state)
                {
                    // Inside a tag after its name: letters start an attribute, and other
                    // characters are skipped one at a time.
                    case ParseState.Tag:
                        {
                            if (text[index] == '>')
                            {
                                AddCapture(result, text, index, 1, ColorCloseTag);
                                SetCurrentLength(result, index);
                                index++;
                                state = ParseState.None;
                            }
                            else if (text[index] == '<')
                            {
                                // A '<' inside an unfinished tag fixes the tag's length here;
                                // index is not advanced, so the default branch reads the same '<'
                                // as a new tag on the next pass.
                                SetCurrentLength(result, index);
                                state = ParseState.None;
                            }
                            else if (char.IsLetter(text[index]))
                            {
                                // ParseAttribute also skips trailing whitespace, so the next
                                // character tells the Attribute state whether a value follows.
                                index = ParseAttribute(result, text, index);
                                state = ParseState.Attribute;
                            }
                            else
                                index++;
                            break;
                        }

                    case ParseState.Attribute:
                        {
                            // An '=' after an attribute name switches to reading its value.
                            if (text[index] == '=')
                            {
                                AddCapture(result, text, index, 1, ColorSeparator);
                                state = ParseState.AttributeValue;
                                index++;
                            }
                            else
                            {
                                // LastCapture here is the attribute name captured by
                                // ParseAttribute; without a value it is painted as an error unless
                                // it is one of boolAttributes.
                                if (!boolAttributes.Contains(result.LastCapture.Text.ToLowerInvariant()))
                                    result.LastCapture.ForeColor = ColorError;
                                // No character is consumed, so the Tag state reads the same
                                // character next.
                                state = ParseState.Tag;
                            }
                            break;
                        }

                    case ParseState.AttributeValue:
                        {
                            // Whitespace after '=' is skipped; if the text ends there the state
                            // stays AttributeValue and the loop ends.
                            index = SkipWhitespace(text, index);
                            // The value is a double-quoted string, a single-quoted string or a
                            // bare run up to whitespace or '>'; any of them returns to the Tag
                            // state.
                            if (index < text.Length)
                            {
                                if (text[index] == '"')
                                    index = ParseDoubleQuoteString(result, text, index);
                                else if (text[index] == '\'')
                                    index = ParseSingleQuoteString(result, text, index);
                                else
                                    index = ParseAttributeParam(result, text, index);
                                state = ParseState.Tag;
                            }
                            break;
                        }
                    // Text outside tags, including the field states, which still react to '<' and
                    // '$'.
                    default:
                        // A '<' starts a comment, a DOCTYPE, a closing tag or an opening tag; a
                        // '<' followed by anything else is skipped with everything up to the next
                        // '<'.
                        if (text[index] == '<')
                        {
                            if (StartWith(text, index, "<!--"))
                                index = ParseComment(result, text, index);
                            else if (IsCompleteText(text, index, "<!DOCTYPE", new[] { '>' }))
                            {
                                // "<!DOCTYPE" matches case-sensitively and only when followed by
                                // whitespace, '>' or the end; "<!" and "DOCTYPE" are colored
                                // separately and the state is left as it was.
                                AddCapture(result, text, index, 2, ColorOpenTag);
                                AddCapture(result, text, index + 2, "DOCTYPE".Length, ColorTag);
                                index = index + "<!DOCTYPE".Length;
                            }
                            else if (StartWith(text, index, "</"))
                            {
                                // After "</", the name is matched against the current open tag,
                                // then anything other than whitespace before '>' is colored as an
                                // error.
                                AddCapture(result, text, index, 2, ColorOpenTag);
                                index = index + 2;
                                index = ParseTag(result, text, index, true);
                                index = SkipWhitespace(text, index);
                                // If no '>' follows, ErrorUntil colors the rest of the text as an
                                // error and index reaches the end.
                                index = ErrorUntil(result, text, index, '>');
                                // Tag state lets the '>' test at the top of the loop finish the
                                // closing tag.
                                state = ParseState.Tag;
                            }
                            else if ((index + 1 < text.Length) && char.IsLetter(text[index + 1]))
                            {
                                // Only a '<' directly followed by a letter opens a tag, so "< div"
                                // or "<1" is skipped as text.
                                AddCapture(result, text, index, 1, ColorOpenTag);
                                index++;
                                index = ParseTag(result, text, index, false);
                                state = ParseState.Tag;
                            }
                            else
                                index = SkipUntil(text, index + 1, '<');
                        }
                        else if (text[index] == '$')
                        {
                            // A '$' in text starts a field string; a '{' after it opens a field
                            // name.
                            index = index+1;
                            state = ParseState.FieldString;
                        }
                        else
                        {
                            // In FieldString, characters other than '{' are skipped one at a time
                            // until a '{' switches to FieldName.
                            if (state == ParseState.FieldString)
                            {
                                if (text[index] == '{')
                                {
                                    index = index + 1;
                                    state = ParseState.FieldName;
                                }
                                else
                                    index = index + 1;
                            }
                            else if (state == ParseState.FieldName)
                            {
                                // A '}' closes the field name and returns to FieldString, so
                                // several "{name}" groups can follow one '$'.
                                if (text[index] == '}')
                                {
                                    index = index + 1;
                                    state = ParseState.FieldString;
                                    break;
                                }
                                else if (char.IsLetter(text[index]))
                                {
                                    // Each identifier inside the braces becomes a FieldName
                                    // element in the line's list.
                                    index = ParseFieldName(result, text, index);
                                    state = ParseState.FieldName;
                                    break;
                                }
                                else
                                    index = index + 1;
                            }
                            else
                                index = index + 1;
                        }
                        break;
                }
            }
            // Fixes the length of a tag still open at the end of the text.
            SetCurrentLength(result, index);
            if (IsCancelled(token))
                return null;
            return result;
        }
        /// <summary>
        /// Sets the length of the last void tag if there is one, otherwise of the current open tag,
        /// as index minus its Position; only a length that is still 0 or less is set, so the first
        /// '&gt;' after a tag wins.
        /// </summary>
        void SetCurrentLength(HtmlHighlightResult result, int index)
        {
            if (result.CurrentNonClosable != null)
            {
                // CurrentNonClosable is checked first and returns early, so Current is not touched
                // while a void tag is pending.
                if (result.CurrentNonClosable.Length <= 0)
                    result.CurrentNonClosable.Length = index - result.CurrentNonClosable.Position;
                return;
            }
            else if (result.Current != null)
            {
                if (result.Current.Length <= 0)
                    result.Current.Length = index - result.Current.Position;
                return;
            }
        }
        /// <summary>
        /// Records an attribute name or value on the tag being parsed, using the same
        /// void-tag-first rule as SetCurrentLength; with no tag open it is dropped.
        /// </summary>
        void SetCurrentAttribute(HtmlHighlightResult result, string text, int columnIndex, bool isValue)
        {
            HtmlHighlightAttributeElement attr = new HtmlHighlightAttributeElement();
            attr.IsValue = isValue;
            attr.Position = columnIndex;
            attr.Text = text;
            if (result.CurrentNonClosable != null)
            {
                result.CurrentNonClosable.Attributes.Add(attr);
                return;
            }
            else if (result.Current != null)
            {
                result.Current.Attributes.Add(attr);
                return;
            }
        }
        /// <summary>
        /// Returns the most recent attribute of the tag being parsed, or null when there is none.
        /// </summary>
        HtmlHighlightAttributeElement GetLastAttribute(HtmlHighlightResult result)
        {
            HtmlHighlightElement current = result.CurrentNonClosable != null ? result.CurrentNonClosable : result.Current;
            if (current == null || current.Attributes.Count == 0)
                return null;
            return current.Attributes[current.Attributes.Count - 1];
        }
        /// <summary>
        /// A value capture is tagged with the name of the attribute it belongs to, which GetClasses
        /// and GetTemplates later read; if the last entry is already a value or missing, no tag is
        /// made.
        /// </summary>
        object CreateAttributeValueTag(HtmlHighlightAttributeElement last)
        {
            if (last == null || last.IsValue)
                return null;
            return new HtmlAttributeValue { Attribute = last.Text };
        }

        /// <summary>
        /// Paints the tag pair under the mouse with a translucent ColorTag background on the line
        /// being drawn.
        /// </summary>
        internal override void HighlightHotTrack(TextEditCustomHighlightTextEventArgs e, int hotTrackPosition)
        {
            // Nothing is painted until a finished HtmlHighlightResult exists, and Document is null
            // when the text had no tags or field names.
            HtmlHighlightResult parentResult = Highlight as HtmlHighlightResult;
            if (parentResult == null)
                return;
            if (parentResult.Document == null)
                return;
            EnsureHotTrackHighlight(parentResult, hotTrackPosition);
            HtmlHighlightElement open = parentResult.HotTrackState?.Open;
            HtmlHighlightElement close = parentResult.HotTrackState?.Close;
            // Each line is drawn separately, so each half of the pair is painted only on the line
            // it sits on.
            if (open != null && open.LineIndex == e.LineIndex)
            {
                // The open tag is painted across its Length, which runs from the name up to its
                // '>', while the close tag below covers only its name.
                e.HighlightRange(open.ColumnIndex, open.Length, block => { block.BackColor = Color.FromArgb(50, ColorTag); });
            }
            if (close != null && close.LineIndex == e.LineIndex)
            {
                e.HighlightRange(close.ColumnIndex, close.Text.Length, block =>
                {
                    block.BackColor = Color.FromArgb(50, ColorTag);
                });
            }
        }
        /// <summary>
        /// Paints the tag pair at the caret with a translucent ColorAttribute background, on the
        /// line being drawn.
        /// </summary>
        internal override void HighlightCursor(TextEditCustomHighlightTextEventArgs e, CaretState caretState)
        {
            HtmlHighlightResult parentResult = Highlight as HtmlHighlightResult;
            if (parentResult == null)
                return;
            if (parentResult.Document == null)
                return;
            // The column just before the caret's leading character is used, so a caret placed
            // right after a name still hits it.
            int ch = caretState.GetLeadingCharIndex() - 1;
            EnsureCursorHighlight(parentResult, caretState.LineIndex, ch);
            HtmlHighlightElement open = parentResult.CursorState?.Open;
            HtmlHighlightElement close = parentResult.CursorState?.Close;

            if (open != null && open.LineIndex == e.LineIndex)
            {
                // The slightly higher alpha than hot-track lets the caret pair stand out when both
                // apply.
                e.HighlightRange(open.ColumnIndex, open.Length, block => { block.BackColor = Color.FromArgb(60, ColorAttribute); });
            }
            if (close != null && close.LineIndex == e.LineIndex)
            {
                e.HighlightRange(close.ColumnIndex, close.Text.Length, block => { block.BackColor = Color.FromArgb(60, ColorAttribute); });
            }
        }
        /// <summary>
        /// Rebuilds CursorState only when the caret's line or column changes; the previous state is
        /// kept for repeated calls at the same spot.
        /// </summary>
        void EnsureCursorHighlight(HtmlHighlightResult highlight, int lineIndex, int charIndex)
        {
            if (highlight == null)
                return;
            HtmlHighlightTagState state = highlight.CursorState;
            // A cache hit returns before anything is cleared.
            if (state != null && state.LineIndex == lineIndex && state.CharIndex == charIndex)
                return;
            // Cleared first, so a caret off any tag name leaves CursorState null and nothing is
            // painted.
            highlight.CursorState = null;
            HtmlHighlightElement pair = GetTagNameUnderCursor(highlight, lineIndex, charIndex);
            if (pair == null)
                return;
            state = new HtmlHighlightTagState();
            // Only matched pairs fill Open and Close; an unmatched tag, a void tag or a field name
            // gives a state with both null.
            if (pair.Type == HtmlHighlightElementType.OpenTag && pair.Close != null)
            {
                state.Open = pair;
                state.Close = (HtmlHighlightElement)pair.Close;
            }
            if (pair.Type == HtmlHighlightElementType.CloseTag && pair.Open != null)
            {
                state.Open = (HtmlHighlightElement)pair.Open;
                state.Close = pair;
            }
            // The caret's own column is stored as the cache key.
            state.LineIndex = lineIndex;
            state.CharIndex = charIndex;
            highlight.CursorState = state;
        }
        /// <summary>
        /// Turns an absolute hot-track position into a line and column, finds the tag name there
        /// and stores its pair in HotTrackState.
        /// </summary>
        void EnsureHotTrackHighlight(HtmlHighlightResult highlight, int hotTrackPosition)
        {
            // A position that maps to no line keeps the previous HotTrackState.
            var captureInfo = GetCaptureLineFromPosition(highlight, hotTrackPosition);
            int index = 0;
            if (captureInfo == null)
                return;
            int lineIndex = captureInfo.LineIndex;
            // The column is the position minus the line's starting index.
            HtmlHighlightElement pair = GetTagNameUnderCursor(highlight, lineIndex, hotTrackPosition - captureInfo.StartIndex);
            if (pair == null)
            {
                highlight.HotTrackState = null;
                return;
            }
            index = pair.ColumnIndex;

            HtmlHighlightTagState state = highlight.HotTrackState;
            // The cache key is the name's ColumnIndex rather than the raw column, so moving within
            // one name does not rebuild the state.
            if (state != null && state.LineIndex == lineIndex && state.CharIndex == index)
                return;
            highlight.HotTrackState = null;
            // Looked up again at the name's own column to get the element keyed by that column.
            pair = GetTagNameUnderCursor(highlight, lineIndex, index);
            if (pair == null)
                return;

            state = new HtmlHighlightTagState();
            if (pair.Type == HtmlHighlightElementType.OpenTag && pair.Close != null)
            {
                state.Open = pair;
                state.Close = (HtmlHighlightElement)pair.Close;
            }
            if (pair.Type == HtmlHighlightElementType.CloseTag && pair.Open != null)
            {
                state.Open = (HtmlHighlightElement)pair.Open;
                state.Close = pair;
            }
            // Unlike the caret path, a void tag is hot-tracked on its own as Open.
            if (pair.Type == HtmlHighlightElementType.NonClosableTag)
            {
                state.Open = pair;
            }
            state.LineIndex = lineIndex;
            state.CharIndex = index;
            highlight.HotTrackState = state;
        }
        /// <summary>
        /// Reads an unquoted value up to whitespace or '&gt;', or to the end of the text.
        /// </summary>
        int ParseAttributeParam(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            for (; index < text.Length; index++)
                if (char.IsWhiteSpace(text[index]) || text[index] == '>')
                    break;
            // Example: for class=foo, the last attribute is the name "class", so the "foo" capture
            // is tagged with Attribute "class".
            object tag = CreateAttributeValueTag(GetLastAttribute(result));
            var capture = AddCapture(result, text, start, index - start, ColorAttributeValue, Color.Empty, tag);
            SetCurrentAttribute(result, capture.Text, capture.StartIndex, true);
            return index;
        }
        /// <summary>
        /// Reads a single-quoted value, quotes included; an unterminated string runs to the end of
        /// the text.
        /// </summary>
        int ParseSingleQuoteString(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            index++;
            while (index < text.Length)
            {
                // A backslash before a quote skips both characters, so 'a\'b' is read as one
                // value.
                if (text[index] == '\\' && IsSymbol(text, index + 1, '\''))
                    index = index + 2;
                else if (text[index] == '\'')
                {
                    index = index + 1;
                    break;
                }
                else
                    index++;
            }
            object tag = CreateAttributeValueTag(GetLastAttribute(result));
            var capture = AddCapture(result, text, start, index - start, ColorAttributeValue, Color.Empty, tag);
            SetCurrentAttribute(result, capture.Text, capture.StartIndex, true);
            return index;
        }
        /// <summary>
        /// Same as the single-quoted reader, for double quotes.
        /// </summary>
        int ParseDoubleQuoteString(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            index++;
            while (index < text.Length)
            {
                if (text[index] == '\\' && IsSymbol(text, index + 1, '"'))
                    index = index + 2;
                else if (text[index] == '"')
                {
                    index = index + 1;
                    break;
                }
                else
                    index++;
            }
            object tag = CreateAttributeValueTag(GetLastAttribute(result));
            var capture = AddCapture(result, text, start, index - start, ColorAttributeValue, Color.Empty, tag);
            SetCurrentAttribute(result, capture.Text, capture.StartIndex, true);
            return index;
        }
        /// <summary>
        /// Captures an attribute name and records it as a non-value attribute of the current tag.
        /// </summary>
        int ParseAttribute(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            index = ReadIdentifier(text, index);
            var capture = AddCapture(result, text, start, index - start, ColorAttribute);
            SetCurrentAttribute(result, capture.Text, capture.StartIndex, false);
            // Skipping whitespace here lets "name = value" reach '=' in the Attribute state.
            index = SkipWhitespace(text, index);
            return index;
        }
        /// <summary>
        /// Returns the index of the first v at or after index, or text.Length when there is none.
        /// </summary>
        int SkipUntil(string text, int index, char v)
        {
            for (; index < text.Length; index++)
                if (text[index] == v)
                    break;
            return index;
        }
        /// <summary>
        /// Colors everything from index up to, but not including, the next v as an error; an empty
        /// run adds no capture.
        /// </summary>
        int ErrorUntil(HtmlHighlightResult result, string text, int index, char v)
        {
            int start = index;
            index = SkipUntil(text, index, v);
            if (index != start)
                AddCapture(result, text, start, index - start, ColorError);
            return index;
        }
        /// <summary>
        /// Captures the identifier at index as a tag name and links it into the tag tree as an open
        /// or close tag.
        /// </summary>
        int ParseTag(HtmlHighlightResult result, string text, int index, bool closeTag)
        {
            int start = index;
            // For "</" followed by a non-letter the name is empty, and a zero-length capture is
            // still passed on.
            int length = ReadIdentifier(text, start) - start;
            index += length;
            var capture = AddCapture(result, text, start, index - start, ColorTag);
            if (!closeTag)
                AddOpenTag(result, capture);
            else
                AddCloseTag(result, capture);
            return index;
        }
        /// <summary>
        /// Captures an identifier inside "${...}" in the attribute color and adds it to the line's
        /// elements, so the tag-name lookups can find it by position.
        /// </summary>
        int ParseFieldName(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            index = ReadIdentifier(text, index);
            var capture = AddCapture(result, text, start, index - start, ColorAttribute);
            if (start != index)
            {
                HtmlHighlightElement el = new HtmlHighlightElement();
                el.Type = HtmlHighlightElementType.FieldName;
                el.Position = capture.Position;
                el.LineIndex = capture.LineIndex;
                el.ColumnIndex = capture.StartIndex;
                el.Length = capture.Length;
                el.Text = capture.Text;
                // Its type is FieldName, so the cursor and hot-track methods never pair it with
                // anything.
                GetHtmlLine(result, capture.LineIndex).Add(el);
            }
            index = SkipWhitespace(text, index);
            return index;
        }
    
        /// <summary>
        /// Closes the current open tag only when the name matches it, ignoring case; a mismatched
        /// name records nothing and leaves Current as it was.
        /// </summary>
        void AddCloseTag(HtmlHighlightResult result, Capture c)
        {
            if(result.Current == null)
                return;
            // Example: in "<ul><li></ul>", Current is li, so "ul" is ignored and both stay open.
            if (result.Current.Text.ToLower() != c.Text.ToLower())
                return;
            HtmlHighlightElement close = new HtmlHighlightElement();
            close.Text = c.Text;
            close.ColumnIndex = c.StartIndex;
            close.Position = c.Position;
            close.LineIndex = c.LineIndex;
            // Open and close are linked both ways so either one can find its partner.
            result.Current.Close = close;
            close.Open = result.Current;
            close.Text = c.Text;
            close.Type = HtmlHighlightElementType.CloseTag;
            GetHtmlLine(result, c.LineIndex).Add(close);
            // Pops back to the parent, which is null after a root closes, and ends any pending
            // void tag.
            result.Current = (HtmlHighlightElement)result.Current.Parent;
            result.CurrentNonClosable = null;
        }
        /// <summary>
        /// Creates an element for an opening tag as a child of Current, or as a new root, and adds
        /// it to its line's list.
        /// </summary>
        void AddOpenTag(HtmlHighlightResult result, Capture c)
        {
            HtmlHighlightElement open = new HtmlHighlightElement();
            open.Parent = result.Current;
            open.LineIndex = c.LineIndex;
            open.ColumnIndex = c.StartIndex;
            open.Position = c.Position;
            if (open.Parent == null && !result.Roots.Contains(open))
                result.Roots.Add(open);
            if (result.Current != null)
                result.Current.Children.Add(open);
            open.Indent = GetFirstTagIndent(result, c);
            open.Text = c.Text;
            // The void-tag check is case-insensitive.
            bool closable = !nonClosableTags.Contains(open.Text.ToLowerInvariant());
            open.Type = closable ? HtmlHighlightElementType.OpenTag : HtmlHighlightElementType.NonClosableTag;
            GetHtmlLine(result, c.LineIndex).Add(open);
            // A normal tag becomes Current, so the tags after it nest inside it until its closing
            // tag pops it.
            if (closable)
            {
                result.Current = open;
                result.CurrentNonClosable = null;
                return;
            }
            // A void tag does not change Current, so the tags after it are still children of the
            // enclosing tag.
            result.CurrentNonClosable = open;
        }
        /// <summary>
        /// Document is allocated on first use with one list per line of Lines, so it stays null for
        /// text with no tags or fields.
        /// </summary>
        List<HtmlHighlightElement> GetHtmlLine(HtmlHighlightResult result, int lineIndex)
        {
            if (result.Document == null)
            {
                result.Document = new List<HtmlHighlightElement>[result.Lines.Count];
                for (int i = 0; i < result.Document.Length; i++)
                    result.Document[i] = new List<HtmlHighlightElement>();
            }
            return result.Document[lineIndex];
        }
        /// <summary>
        /// Returns the whitespace before the first '&lt;' on the tag's line, or an empty string if
        /// any other character comes first.
        /// </summary>
        string GetFirstTagIndent(HtmlHighlightResult result, Capture c)
        {
            if (c.LineIndex >= result.Lines.Count)
                return string.Empty;
            string line = result.Lines[c.LineIndex].Text;
            // Example: in "  <p><b>", for b at column 6 the scan stops at the '<' at column 2 and
            // returns two spaces, the indent of the line's first tag.
            for (int i = 0; i < c.StartIndex; i++)
            {
                if (line[i] == '<')
                    return line.Substring(0, i);
                if (!char.IsWhiteSpace(line[i]))
                    return string.Empty;
            }
            return line.Substring(0, c.StartIndex);
        }
        /// <summary>
        /// The first character must be a letter or '_'; later ones may also be '-' or a digit, so
        /// "data-1" is one identifier and "1a" is none.
        /// </summary>
        bool IsValidIdentifierSymbol(char c, bool first)
        {
            return char.IsLetter(c) || c == '_' || !first && (c == '-' || char.IsDigit(c));
        }
        /// <summary>
        /// Returns the index just past the identifier, which equals index when none starts there.
        /// </summary>
        int ReadIdentifier(string text, int index)
        {
            int start = index;
            for (; index < text.Length; index++)
                if (!IsValidIdentifierSymbol(text[index], index == start))
                    break;
            return index;
        }
        /// <summary>
        /// Captures a comment from "&lt;!--" through its "--&gt;" in the comment color.
        /// </summary>
        int ParseComment(HtmlHighlightResult result, string text, int index)
        {
            int start = index;
            string v = "-->";
            index = Find(text, index, v) + v.Length;
            // The end is clamped to the text length so the capture never runs past the end.
            index = Math.Min(index, text.Length);
            AddCapture(result, text, start, index - start, ColorComment);
            return index;
        }
        /// <summary>
        /// True when v appears at index and is followed by whitespace, one of closeSymbols or the
        /// end of the text; the match is case-sensitive.
        /// </summary>
        bool IsCompleteText(string text, int index, string v, char[] closeSymbols)
        {
            if (index + v.Length > text.Length)
                return false;
            for (int i = 0; i < v.Length; i++)
                if (text[index + i] != v[i])
                    return false;
            // Reaching the end right after v counts as complete.
            if (index + v.Length == text.Length)
                return true;
            char c = text[index + v.Length];
            return char.IsWhiteSpace(c) || closeSymbols.Contains(c);
        }
        /// <summary>
        /// Compares one character, returning false instead of reading past the end.
        /// </summary>
        bool IsSymbol(string text, int index, char s)
        {
            if (index >= text.Length)
                return false;
            return text[index] == s;
        }
        int SkipWhitespace(string text, int index)
        {
            for (; index < text.Length && char.IsWhiteSpace(text[index]); index++)
                ;
            return index;
        }
        /// <summary>
        /// Returns the attribute just before attr in the tag's list, or null when attr is first or
        /// not in the list.
        /// </summary>
        public HtmlHighlightAttributeElement GetPrevAttribute(HtmlHighlightElement tag, HtmlHighlightAttributeElement attr)
        {
            int index = tag.Attributes.IndexOf(attr) - 1;
            // IndexOf gives -1 for a missing attr, so index is -2 and fails the index >= 0 test.
            if ((tag.Attributes.Count - 1) >= index && index >=0)
                return tag.Attributes[index];
            return null;
        }
        /// <summary>
        /// Returns the first attribute whose span covers the caret, counting the column after its
        /// start through its end.
        /// </summary>
        public HtmlHighlightAttributeElement GetAttributeUnderCaret(HtmlHighlightElement tag, int caretIndex)
        {
            for (int i = 0; i < tag.Attributes.Count; i++)
            {
                HtmlHighlightAttributeElement attr = tag.Attributes[i];
                int end = attr.Position + attr.Text.Length;
                // For a value, the last character, normally the closing quote, is left out of the
                // span.
                if (attr.IsValue)
                    end--;
                // Example: the name "class" at Position 5 matches carets 6 to 10; the value "'a'"
                // at 11 matches 12 and 13.
                if(attr.Position < caretIndex && caretIndex <= end)
                    return attr;
            }
            return null;
        }
        HtmlUnderlinePainter underlinePainter;
        /// <summary>
        /// One painter is created on first use and reused after that.
        /// </summary>
        internal HtmlUnderlinePainter UnderlinePainter
        {
            get
            {
                if (underlinePainter == null)
                    underlinePainter = new HtmlUnderlinePainter();
                return underlinePainter;
            }
        }
        /// <summary>
        /// Scanner state shared by FindId and the class finders: looking for a name's first letter
        /// or digit, or for its end.
        /// </summary>
        enum SearchFor
        {
            ClassStart,
            ClassEnd
        }
        /// <summary>
        /// Maps each lower-cased class name found in class and dx-class values to the text
        /// positions where it occurs.
        /// </summary>
        public Dictionary<string, List<int>> GetClasses(string input)
        {
            Dictionary<string, List<int>> result = new Dictionary<string, List<int>>();
            // Runs the full parse on the input; a null result, from cancellation, gives an empty
            // map.
            HtmlHighlightResult res = (HtmlHighlightResult)Process(new HighlightTaskInput(input)); ;
            if (res == null)
                return result;
            foreach(CaptureLine c in res.Captures.Values)
                for(int i = 0; i < c.Captures.Count; i++)
                {
                    Capture cc = c.Captures[i];
                    // Only attribute values carry an HtmlAttributeValue tag, which holds the
                    // attribute's name.
                    HtmlAttributeValue tag = cc.Tag as HtmlAttributeValue;
                    if (tag != null)
                    {
                        string a = tag.Attribute.ToLower();
                        if (a == "class" || a == "dx-class")
                        {
                            // Only the trailing quote and spaces are trimmed, so offsets in line
                            // still line up with cc.Position; a leading quote remains and is
                            // skipped because it is not a letter or digit.
                            string line = cc.Text.ToLower().TrimEnd(' ', '"', '\'');
                            // A class value is a plain space-separated list; a dx-class value is
                            // read through FindClassesInDxClass.
                            if (a == "class")
                                FindClasses(line, cc.Position, result);
                            else
                                FindClassesInDxClass(line, cc.Position, result);
                        }
                    }
                }
            return result;
        }
        /// <summary>
        /// Maps each lower-cased name found in id and itemtemplate values to its text positions, in
        /// the same way as GetClasses.
        /// </summary>
        public Dictionary<string, List<int>> GetTemplates(string input)
        {
            Dictionary<string, List<int>> result = new Dictionary<string, List<int>>();
            HtmlHighlightResult res = (HtmlHighlightResult)Process(new HighlightTaskInput(input)); ;
            if (res == null)
                return result;
            foreach (CaptureLine c in res.Captures.Values)
                for (int i = 0; i < c.Captures.Count; i++)
                {
                    Capture cc = c.Captures[i];
                    HtmlAttributeValue tag = cc.Tag as HtmlAttributeValue;
                    if (tag != null)
                    {
                        string a = tag.Attribute.ToLower();
                        if (a == "id" || a == "itemtemplate")
                        {
                            string line = cc.Text.ToLower().TrimEnd(' ', '"', '\'');
                            FindId(line, cc.Position, result);
                        }
                    }
                }
            return result;
        }

        /// <summary>
        /// Splits line on whitespace and adds each token that starts with a letter or digit to
        /// result at linePos plus its offset; later characters of a token may be anything but
        /// whitespace.
        /// </summary>
        private void FindId(string line, int linePos, Dictionary<string, List<int>> result)
        {
            int startIndex = -1;
            var searchFor = SearchFor.ClassStart;
            for (int i = 0; i < line.Length; i++)
            {
                char c = line[i];
                switch (searchFor)
                {
                    case SearchFor.ClassStart:
                        if (char.IsLetterOrDigit(c))
                        {
                            searchFor = SearchFor.ClassEnd;
                            startIndex = i;
                            // A name starting on the last character is read again in the ClassEnd state.
                            if (i == line.Length - 1)
                                i--;
                        }
                        break;
                    case SearchFor.ClassEnd:
                        bool eol = i == line.Length - 1;
                        // A token ends at whitespace or at the last character of the line.
                        if (char.IsWhiteSpace(c) | eol)
                        {
                            var len = i - startIndex;
                            // Includes the final character, also for a one-character trailing
                            // token such as "x", which ClassStart passes on to this state.
                            if (eol) len += 1;
                            if (len > 0)
                            {
                                var classEl = line.Substring(startIndex, len);
                                // Example: for "\"btn btn-primary" this adds "btn" at linePos + 1
                                // and "btn-primary" at linePos + 5.
                                var pos = linePos + startIndex;
                                List<int> prevs = null;
                                // Repeated names add another position to the existing list.
                                if (result.TryGetValue(classEl, out prevs))
                                    prevs.Add(pos);                   
                                else
                                    result.Add(classEl, new List<int>() { pos });
                            }
                            searchFor = SearchFor.ClassStart;
                            startIndex = -1;
                        }
                        break;
                }
            }
        }
        /// <summary>
        /// Same token rules as FindId, applied to a class attribute's value.
        /// </summary>
        private void FindClasses(string line, int linePos, Dictionary<string, List<int>> result)
        {
            int startIndex = -1;
            var searchFor = SearchFor.ClassStart;
            for (int i = 0; i < line.Length; i++)
            {
                char c = line[i];
                switch (searchFor) {
                    case SearchFor.ClassStart:
                        if (char.IsLetterOrDigit(c))
                        {
                            searchFor = SearchFor.ClassEnd;
                            startIndex = i;
                            // A name starting on the last character is read again in the ClassEnd state.
                            if (i == line.Length - 1)
                                i--;
                        }
                        break;
                    case SearchFor.ClassEnd:
                        bool eol = i == line.Length - 1;
                        if (char.IsWhiteSpace(c) | eol)
                        {
                            // Example: for "a bc", reaching the space at 1 gives len 1 for "a",
                            // and reaching "c" at 3, the end of the line, gives 3 - 2 + 1 = 2 for
                            // "bc".
                            var len = i - startIndex;
                            if (eol) len += 1;
                            if (len > 0)
                            {
                                var classEl = line.Substring(startIndex, len);
                                var pos = linePos + startIndex;
                                List<int> prevs = null;
                                if (result.TryGetValue(classEl, out prevs))
                                    prevs.Add(pos);
                                else
                                    result.Add(classEl, new List<int>() { pos });
                            }
                            searchFor = SearchFor.ClassStart;
                            startIndex = -1;
                        }
                        break;
                }
            }
        }
        /// <summary>
        /// Collects the names written after each ':' in a dx-class value; the text before a ':' is
        /// not collected, and a ';' ends the list until the next ':'.
        /// </summary>
        private void FindClassesInDxClass(string line, int linePos, Dictionary<string, List<int>> result)
        {
            // Trailing braces are removed so a closing '}' does not end up in the last name.
            line = line.TrimEnd('}');
            int startIndex = -1;
            var searchFor = SearchFor.ClassStart;
            var doSearch = false;
            for (int i = 0; i < line.Length; i++)
            {
                char c = line[i];
                // Characters are skipped until a ':' turns collection on.
                if (!doSearch)
                {
                    if (c == ':')
                        doSearch = true;
                }
                else
                {
                    switch (searchFor)
                    {
                        case SearchFor.ClassStart:
                            if (char.IsLetterOrDigit(c))
                            {
                                searchFor = SearchFor.ClassEnd;
                                startIndex = i;
                                // A name starting on the last character is read again in the ClassEnd state.
                                if (i == line.Length - 1)
                                    i--;
                            }
                            break;
                        case SearchFor.ClassEnd:
                            bool eol = i == line.Length - 1;
                            // Besides whitespace, ',', '}' and ';' also end a name.
                            if ((char.IsWhiteSpace(c) || c == ',' || c == '}' || c == ';')
                                | eol)
                            {
                                var len = i - startIndex;
                                // At the last character, it is counted only if it is not a
                                // separator.
                                if (eol && !(char.IsWhiteSpace(c) || c == ',' || c == '}' || c == ';')) len += 1;
                                if (len > 0)
                                {
                                    var classEl = line.Substring(startIndex, len);
                                    var pos = linePos + startIndex;
                                    List<int> prevs = null;
                                    if (result.TryGetValue(classEl, out prevs))
                                        prevs.Add(pos);
                                    else
                                        result.Add(classEl, new List<int>() { pos });
                                }
                                searchFor = SearchFor.ClassStart;
                                startIndex = -1;
                                // Example: "\"{a: x, y; b: z" yields x at 5, y at 8 and z at 14,
                                // each plus linePos; the ';' after y turns collection off until
                                // the ':' after b.
                                if (c == ';')
                                    doSearch = false;
                            }
                            break;
                    }
                }
            }
        }
    }
}
