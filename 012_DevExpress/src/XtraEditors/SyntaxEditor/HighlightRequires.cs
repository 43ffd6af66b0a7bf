/*
 * Data types for HTML syntax highlighting: elements carrying attributes, a type and an indent, a
 * result that holds element lists and root elements, and tag states that pair an open and a close
 * element with a line and character position. Contains decides whether a position lies inside an
 * open tag's span.
 */
using System;
using System.Collections.Generic;

namespace DevExpress.XtraEditors.SyntaxEditor
{
    public class HtmlHighlightTagState {
        public HtmlHighlightElement Open { get; set; }
        public HtmlHighlightElement Close { get; set; }
        public int LineIndex { get; set; }
        public int CharIndex { get; set; }
    }
    public class HtmlHighlightResult: HighlightResult {
        public HtmlHighlightElement Current { get; set; }
        public HtmlHighlightElement CurrentNonClosable { get; set; }
        public List<HtmlHighlightElement>[] Document { get; set; }
        public HtmlHighlightTagState CursorState { get; set; }
        public HtmlHighlightTagState HotTrackState { get; set; }
        public List<HtmlHighlightElement> Roots { get; } = new List<HtmlHighlightElement>();
    }
    public class HtmlHighlightAttributeElement {
        public string Text { get; set; }
        public int Position { get; set; }
        public bool IsValue { get; set; }
    }
    class HtmlAttributeValue {
        public string Attribute { get; set; }
    }
    public class HtmlHighlightElement: HighlightElement {
        public bool Contains(int lineIndex, int charIndex) {
            if(Type != HtmlHighlightElementType.OpenTag)
                return false;
            if(LineIndex > lineIndex || (LineIndex == lineIndex && ColumnIndex > charIndex))
                return false;
            if(Close == null)
                return true;
            if(Close.LineIndex < lineIndex || (Close.LineIndex == lineIndex && Close.ColumnIndex < charIndex))
                return false;
            return true;
        }
        public List<HtmlHighlightAttributeElement> Attributes { get; } = new List<HtmlHighlightAttributeElement>();
        public int Position { get; set; }
        public string Indent { get; set; }
        public HtmlHighlightElementType Type { get; set; }
    }
}
