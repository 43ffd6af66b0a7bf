/*
 * Colors CSS text with a one-pass, character-by-character state machine in Process. The machine
 * records captures for selectors, property names, values, comments, braces, colons and semicolons,
 * and stamps each capture with its CssParseState. It also links each '{' to its '}' as elements
 * under a single root. Autocomplete lookups, line re-highlighting and GetClasses all read those
 * state-stamped captures after parsing. Re-highlighting a single line feeds the state of that
 * line's first earlier capture back in as ForcedState, so parsing resumes where the full pass left
 * off.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using System.Collections.Generic;
    using System.Linq;
    using System.Drawing;
    using System.Threading;
    using DevExpress.Utils.Extensions;
    using System;
    using DevExpress.Data;
    using DevExpress.Data.Filtering.Helpers;
    using DevExpress.Data.Utils.ServiceModel;
    using DevExpress.Skins;
    using DevExpress.Utils.Localization.Internal;
    using TextBlockPaintStyle = TextEdit.TextBlockPaintStyle;
    using DevExpress.LookAndFeel;

    public class CssMarkupHighlighter : SyntaxHighlighterBase {
        public CssMarkupHighlighter(SyntaxEdit edit) : base(edit) { }
        /// <summary>
        /// Each role takes the skin's syntax-editor option color, with a DXSkinColors entry as
        /// fallback. Braces, colons and semicolons get no color of their own.
        /// </summary>
        public override void UpdateColors(UserLookAndFeel laf) {
            ClassColor = GetSkinColor(EditorsSkins.OptSyntaxEditKeywordColor, DXSkinColors.ForeColors.Information);
            AttributeColor = GetSkinColor(EditorsSkins.OptSyntaxEditAttributeColor, DXSkinColors.ForeColors.Warning);
            ValueColor = GetSkinColor(EditorsSkins.OptSyntaxEditOperatorColor, DXSkinColors.ForeColors.Question);
            ErrorColor = GetSkinColor(EditorsSkins.OptSyntaxEditErrorColor, DXSkinColors.ForeColors.Critical);
            CommentColor = GetSkinColor(EditorsSkins.OptSyntaxEditDisabledColor, DXSkinColors.ForeColors.DisabledText);
        }
        protected Color ClassColor { get; private set; }
        protected Color AttributeColor { get; private set; }
        protected Color ValueColor { get; private set; }
        protected Color ErrorColor { get; private set; }
        protected Color CommentColor { get; private set; }
        /// <summary>
        /// A negative index means no run is open, so callers can flush with startIndex -1 and
        /// nothing is added. Only Attribute, AttributeValue, Class and Comment get a color; other
        /// states still produce a capture with Color.Empty so their state is recorded.
        /// </summary>
        void AddCssCapture(CssHighlightResult result, string text, int index, int length, CssParseState state) {
            if (index < 0)
                return;
            Color color;
            switch(state) {
                case CssParseState.Attribute:
                    color = AttributeColor;
                    break;
                case CssParseState.AttributeValue:
                    color = ValueColor;
                    break;
                case CssParseState.Class:
                    color = ClassColor;
                    break;
                case CssParseState.Comment:
                    color = CommentColor;
                    break;
                default:
                    color = Color.Empty;
                    break;
            }
            // CreateCapture reads ActualState from the result when it builds a CssCapture, so the
            // state is set before AddCapture.
            result.ActualState = state;
            AddCapture(result, text, index, length, color, Color.Empty);
        }
        public override HighlightResult Process(object st) {
            HighlightTaskInput data = (HighlightTaskInput)st;
            string inputText = data.InputText;
            CancellationToken token = data.Token;
            if(this.IsCancelled(token))
                return null;
            // Lines is filled first because element creation maps absolute positions to lines
            // through this result.
            CssHighlightResult result = new CssHighlightResult();
            result.Lines = StringHelper.SplitToLines(inputText);
            // Sentinel root at line and column -1. Every open and close element is added flat to
            // its Children, and Current starts here until the first '{'.
            result.Root = new CssHighlightElement() { LineIndex = -1, ColumnIndex = -1, Text = string.Empty };
            result.Current = result.Root;
            result.Classes = new Dictionary<int, CssHighlightElement>();
            // startIndex is the start of the pending run, or -1 when none is open. A run is
            // captured only when a delimiter or the end of the text closes it.
            CssParseState state = CssParseState.Class;
            int length = inputText.Length;
            int startIndex = -1;
            var cssTaskInput = data as CssHighlightTaskInput;
            // A forced state lets a single line be parsed as if it began inside a rule. startIndex
            // 0 makes the line's leading text a run of that state.
            if(cssTaskInput != null && cssTaskInput.ForcedState != CssParseState.None) {
                state = cssTaskInput.ForcedState;
                startIndex = 0;
            }
            bool isCommentBlock = false;
            int commentStart = -1;
            for(int i = 0; i < length; i++) {
                char ch = inputText[i];
                if(isCommentBlock) {
                    if(ch == '*' && i < length - 1 && inputText[i + 1] == '/') {
                        isCommentBlock = false;
                        AddCssCapture(result, inputText, commentStart, i + 2 - commentStart, CssParseState.Comment);
                        i++;
                    }
                    continue;
                }
                // A run that was open is cut off at the comment start. The parse state is kept, so
                // text after the comment continues in the same state.
                if(ch == '/' & i < length - 1 && inputText[i + 1] == '*') {
                    isCommentBlock = true;
                    commentStart = i;
                    if(startIndex != -1)
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                    startIndex = -1;
                    continue;
                }
                // Whitespace never opens or closes a run, but it stays inside a run already open.
                // Property names and selectors can therefore carry trailing blanks, which later
                // readers trim.
                if(char.IsWhiteSpace(ch))
                    continue;
                // In a selector, ',' and '{' close the run. Trace for "a{b:c;}": "a" becomes a
                // Class capture (0,1), '{' becomes ClassOpenBrace and an open element is added,
                // 'b' starts an Attribute, ':' closes it, 'c' becomes AttributeValue, ';' becomes
                // AttributeCloseChar, and '}' closes the rule.
                if(state == CssParseState.Class) {
                    if(ch == ',') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        startIndex = -1;
                    } else if(ch == '{') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.ClassOpenBrace);
                        state = CssParseState.ClassOpenBrace;
                        AddClassOpenElement(result, i);
                        startIndex = -1;
                    } else if(startIndex == -1) {
                        startIndex = i;
                    }
                    continue;
                }
                // After '{' or ';', only a letter starts a property name, and '}' ends the rule.
                // Any other character is ignored.
                if(state == CssParseState.ClassOpenBrace || state == CssParseState.AttributeCloseChar) {
                    if(char.IsLetter(ch)) {
                        state = CssParseState.Attribute;
                        startIndex = i;
                    } else if(ch == '}') {
                        AddCssCapture(result, inputText, i, 1, CssParseState.ClassCloseBrace);
                        AddClassCloseElement(result, i);
                        state = CssParseState.Class;
                        startIndex = -1;
                    }
                } else if(state == CssParseState.Attribute) {
                    // ';' or '}' ends a property without a value. ':' ends the name and switches
                    // to value parsing, marking the colon itself as AttributeValueOpenChar.
                    if(ch == ';') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.AttributeCloseChar);
                        state = CssParseState.AttributeCloseChar;
                        startIndex = -1;
                    } else if(ch == '}') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.ClassCloseBrace);
                        AddClassCloseElement(result, i);
                        state = CssParseState.Class;
                        startIndex = -1;
                    } else if(ch == ':') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.AttributeValueOpenChar);
                        startIndex = -1;
                        state = CssParseState.AttributeValue;
                    }
                } else if(state == CssParseState.AttributeValue) {
                    // A value run starts at its first non-blank character and ends at ';' or '}'.
                    // A colon inside a value does not end it.
                    if(ch == ';') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.AttributeCloseChar);
                        state = CssParseState.AttributeCloseChar;
                        startIndex = -1;
                    } else if(ch == '}') {
                        AddCssCapture(result, inputText, startIndex, i - startIndex, state);
                        AddCssCapture(result, inputText, i, 1, CssParseState.ClassCloseBrace);
                        AddClassCloseElement(result, i);
                        state = CssParseState.Class;
                        startIndex = -1;
                    } else if(startIndex == -1) {
                        startIndex = i;
                    }
                }
            }
            // Text left open at the end is captured in its current state. An unterminated comment
            // runs to the end of the input.
            if(startIndex != -1)
                AddCssCapture(result, inputText, startIndex, length - startIndex, state);
            else if(isCommentBlock)
                AddCssCapture(result, inputText, commentStart, length - commentStart, CssParseState.Comment);
            // Cancellation yields null rather than an exception, and GetClasses treats null as no
            // classes.
            if(this.IsCancelled(token))
                return null;
            return result;
        }
        /// <summary>
        /// The close is linked to Current, the most recent open, in both directions. If parsing
        /// began in a forced state with no '{' yet, Current is still Root. Text, line and column
        /// come from the CaptureLine found for the position, not from the brace alone.
        /// </summary>
        void AddClassCloseElement(CssHighlightResult result, int index) {
            CaptureLine line = GetCaptureLineFromPosition(result, index);
            CssHighlightElement element = new CssHighlightElement();
            element.Open = result.Current;
            element.Open.Close = element;
            element.Text = line.Text;
            element.Length = line.Text.Length;
            element.LineIndex = line.LineIndex;
            element.ColumnIndex = line.StartIndex;
            element.Type = CssHighlightElementType.Close;
            result.Root.Children.Add(element);
        }
        /// <summary>
        /// The open element is its own Open and becomes Current, so the next close links to it.
        /// </summary>
        void AddClassOpenElement(CssHighlightResult result, int index) {
            CaptureLine line = GetCaptureLineFromPosition(result, index);
            CssHighlightElement element = new CssHighlightElement();
            element.Text = line.Text;
            element.Open = element;
            element.LineIndex = line.LineIndex;
            element.ColumnIndex = line.StartIndex;
            element.Length = line.Text.Length;
            element.Type = CssHighlightElementType.Open;
            element.Parent = result.Root;
            // Only the first '{' on a line is indexed in Classes. A later brace on the same line
            // is still added to Root.Children.
            if(!result.Classes.ContainsKey(element.LineIndex))
                result.Classes.Add(element.LineIndex, element);
            result.Root.Children.Add(element);
            result.Current = element;
        }
        protected override Capture CreateCapture(HighlightResult result, int line, int lineLength, int index, int length, Color foreColor, Color backColor) {
            CssHighlightResult cssResult = (CssHighlightResult)result;
            // The state stamped here is what autocomplete and line re-highlighting read back.
            return new CssCapture(line, lineLength, index, length) { ForeColor = foreColor, BackColor = backColor, State = cssResult.ActualState };
        }
        /// <summary>
        /// The state of the first capture on this line in the previous highlight becomes the
        /// starting state. With no previous highlight or no captures on the line, it stays None and
        /// parsing starts as a selector.
        /// </summary>
        protected internal override HighlightTaskInput CreateLineHighlightUpdateInput(TextEditCustomHighlightTextEventArgs e) {
            HighlightResult highlight = HighlightPrev;
            CssParseState cssParseState = CssParseState.None;
            if(highlight != null) {
                List<Capture> captures = highlight.Captures[e.LineIndex]?.Captures;
                if(captures != null && captures.Count > 0)
                    cssParseState = ((CssCapture)captures[0]).State;
            }
            return new CssHighlightTaskInput(e.Text) { ForcedState = cssParseState };
        }
        /// <summary>
        /// Finds the capture at or before the caret and turns its state into an autocomplete
        /// context.
        /// </summary>
        internal CssAutocompleteContext GetAutocompleteContext(CssHighlightResult result, int lineIndex, int charIndex) {
            CaptureLine line;
            // The line has no captures, so the lines are walked in enumeration order. The last
            // line seen before the first one past lineIndex is used, with its final capture. If no
            // earlier line exists, or none lies past lineIndex, the result is null.
            if(!result.Captures.TryGetValue(lineIndex, out line)) {
                foreach(CaptureLine captureLine in result.Captures.Values) {
                    if(captureLine.LineIndex > lineIndex) {
                        if(line == null)
                            return null;
                        int lastIndex = line.Captures.Count - 1;
                        return CreateAutoCompleteContextCore(line, lastIndex, (CssCapture)line.Captures[lastIndex], lineIndex, charIndex);
                    }
                    line = captureLine;
                }
                return null;
            }
            CssCapture prevCapture = null;
            int count = line.Captures.Count;
            int captureIndex = 0;
            // The loop stops at the first capture starting after the caret.
            for(; captureIndex < count; captureIndex++) {
                CssCapture capture = (CssCapture)line.Captures[captureIndex];
                if(capture.StartIndex > charIndex)
                    break;
                prevCapture = capture;
                // The end is inclusive. A capture at 2 with length 5 matches charIndex 7, so a
                // caret just after a word still counts as inside it.
                if(capture.StartIndex <= charIndex && capture.StartIndex + capture.Length >= charIndex)
                    return CreateAutoCompleteContextCore(line, captureIndex, capture, lineIndex, charIndex);
            }
            // The caret lies before every capture on the line. Otherwise the last capture that
            // starts before the caret is used.
            if(prevCapture == null)
                return null;
            return CreateAutoCompleteContextCore(line, captureIndex - 1, prevCapture, lineIndex, charIndex);
        }
        CssAutocompleteContext CreateAutoCompleteContextCore(CaptureLine lineCapture, int captureIndex, CssCapture capture, int lineIndex, int charIndex) {
            CssParseState state = capture.State;
            string prevAttribute = string.Empty;
            switch(state) {
                case CssParseState.Attribute:
                    // The property name is passed untrimmed.
                    return new CssAutocompleteContext() { Attribute = capture.Text };
                case CssParseState.ClassOpenBrace:
                case CssParseState.AttributeCloseChar:
                    // A caret right before ';' or '{' is still finishing a value, so the nearest
                    // property name is reported with an empty Value. Elsewhere the Attribute is
                    // empty and the Value is null.
                    if(charIndex == capture.StartIndex)
                        return new CssAutocompleteContext() { Attribute = GetAttributeCore(lineCapture, captureIndex), Value = string.Empty };
                    return new CssAutocompleteContext() { Attribute = prevAttribute };
                case CssParseState.AttributeValueOpenChar:
                    // The capture before the colon is normally the property name. Its trailing
                    // blanks are trimmed.
                    if(captureIndex > 0)
                        prevAttribute = lineCapture.Captures[captureIndex - 1].Text.TrimEnd(' ', '\t');
                    return new CssAutocompleteContext() { Attribute = prevAttribute, Value = string.Empty };
                case CssParseState.AttributeValue:
                    prevAttribute = GetAttributeCore(lineCapture, captureIndex);
                    return new CssAutocompleteContext() { Attribute = prevAttribute, Value = capture.Text };
                case CssParseState.ClassCloseBrace:
                    // A caret right before '}' may still be finishing the last declaration.
                    // Otherwise a selector context with an empty Class is returned.
                    if(charIndex == capture.StartIndex && captureIndex > 0)
                        return GetPrevAttributeValueContext(lineCapture, captureIndex);
                    return new CssAutocompleteContext() { Class = string.Empty };
                case CssParseState.Class:
                    return new CssAutocompleteContext() { Class = capture.Text };
            }
            // Comment, None and other states give no context.
            return null;
        }
        /// <summary>
        /// Inspects the capture before a '}'. After '{' or ';', no property is pending. Otherwise
        /// GetAttributeCore searches backward starting from that capture. Example "a{color:red}"
        /// with the caret before '}': Attribute is "color" and Value is "red". A bare name gives a
        /// null Value, and a trailing ':' gives an empty Value.
        /// </summary>
        CssAutocompleteContext GetPrevAttributeValueContext(CaptureLine lineCapture, int captureIndex) {
            CssCapture prevCapture = (CssCapture)lineCapture.Captures[captureIndex - 1];
            CssParseState state = prevCapture.State;
            string prevAttribute = string.Empty;
            switch(state) {
                case CssParseState.ClassOpenBrace:
                case CssParseState.AttributeCloseChar:
                    break;
                default:
                    prevAttribute = GetAttributeCore(lineCapture, captureIndex);
                    break;
            }
            string value = null;
            if(!string.IsNullOrEmpty(prevAttribute)) {
                if(state == CssParseState.AttributeValue)
                    value = prevCapture.Text.TrimEnd(' ', '\t');
                else if(state == CssParseState.AttributeValueOpenChar)
                    value = string.Empty;
            }
            return new CssAutocompleteContext() { Attribute = prevAttribute, Value = value };
        }
        /// <summary>
        /// Scans backward from the capture just before captureIndex for the nearest property name,
        /// trimming spaces and tabs. Returns empty if the line has none.
        /// </summary>
        string GetAttributeCore(CaptureLine lineCapture, int captureIndex) {
            for(int i = captureIndex - 1; i >= 0; i--) {
                CssCapture prevCapture = (CssCapture)lineCapture.Captures[i];
                if(prevCapture.State == CssParseState.Attribute)
                    return prevCapture.Text.TrimEnd(' ', '\t');
            }
            return string.Empty;
        }
        enum SearchFor { ClassStart, ClassEnd }
        /// <summary>
        /// Characters that end a class name in FindClasses. '.' also starts the next class.
        /// </summary>
        static readonly HashSet<char> cssPunctuation = new HashSet<char>(new[] { '.', ',', '>', '+', ':' });
        /// <summary>
        /// Parses input fully, then maps each lower-cased class name to every position where it
        /// appears in a selector.
        /// </summary>
        public Dictionary<string, List<int>> GetClasses(string input) {
            Dictionary<string, List<int>> result = new Dictionary<string, List<int>>();
            CssHighlightResult highlight = Process(new HighlightTaskInput(input)) as CssHighlightResult;
            if(highlight == null)
                return result;
            foreach(var item in highlight.Captures.Values) {
                for(int i = 0; i < item.Captures.Count; i++) {
                    Capture capture = item.Captures[i];
                    var cssCapture = capture as CssCapture;
                    if(cssCapture != null && cssCapture.State == CssParseState.Class) {
                        // Selector captures can end in blanks because whitespace does not close a
                        // run, so the text is trimmed before scanning.
                        string line = cssCapture.Text.TrimEnd().ToLower();
                        if(line.Length != 0)
                            FindClasses(line, cssCapture.Position, result);
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Trace for ".btn.active" with linePos 10. The first '.' starts a name, and 'b' sets
        /// className 1. The second '.' closes "btn" at 11 and keeps searching. 'a' sets className
        /// 5, and the last character closes "active" at 15. In ".a:hover", the ':' returns to
        /// ClassStart, so "hover" is not recorded.
        /// </summary>
        void FindClasses(string line, int linePos, Dictionary<string, List<int>> result) {
            int className = -1;
            SearchFor searchFor = SearchFor.ClassStart;
            for(int i = 0; i < line.Length; i++) {
                char ch = line[i];
                if(searchFor == SearchFor.ClassStart) {
                    if(ch == '.')
                        searchFor = SearchFor.ClassEnd;
                } else if(searchFor == SearchFor.ClassEnd) {
                    if(className < 0)
                        className = i;
                    bool end = i == line.Length - 1;
                    // At the last character, the length is widened by one so that character is
                    // included.
                    if(char.IsWhiteSpace(ch) || cssPunctuation.Contains(ch) || end) {
                        int classNameLength = i - className;
                        if(end)
                            classNameLength++;
                        // Two dots in a row give a zero-length name, which is skipped.
                        if(classNameLength > 0) {
                            string name = line.Substring(className, classNameLength);
                            int pos = linePos + className;
                            List<int> positions = null;
                            if(result.TryGetValue(name, out positions))
                                positions.Add(pos);
                            else
                                result.Add(name, new List<int>() { pos });
                        }
                        searchFor = ch == '.' ? SearchFor.ClassEnd : SearchFor.ClassStart;
                        className = -1;
                    }
                }
            }
        }
    }
}
