/*
 * Provides autocomplete and typing helpers for an HTML syntax editor. GetContextUnderCaret sorts
 * the caret position into a kind of place, using the highlighter's elements: text area, field
 * placeholder, attribute value or tag body. QueryPopupItems then picks a keyword list for that
 * place, and ApplySelectedItem either inserts the chosen item or raises an event for the 'generate
 * class' and 'edit images' action items. Tag names come from built-in lists, while styles, fields,
 * repository items and images are replaced through the SetAvailable methods. ProcessChar inserts
 * closing tags when '>' or '/' is typed. ProcessNewLine indents after a tag and stores a caret
 * target, which UpdateCaretPositionAfterNewLine uses once.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;

using System.Text;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors;
using DevExpress.Utils;

using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.TableLayout;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Caret;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class HtmlAutocompleteHandler : AutocompleteHandlerBase {
		/// <summary>
		/// Keyword pools: the constructor fills _tags and _attributes once, and the SetAvailable
		/// methods clear and refill the rest.
		/// </summary>
		List<AutocompleteKeyword> _tags = new List<AutocompleteKeyword>();
		List<AutocompleteKeyword> _attributes = new List<AutocompleteKeyword>();
		List<AutocompleteKeyword> _styles = new List<AutocompleteKeyword>();
		List<AutocompleteKeyword> _fields = new List<AutocompleteKeyword>();
		List<AutocompleteKeyword> _repositoryItems = new List<AutocompleteKeyword>();
		List<AutocompleteKeyword> _images = new List<AutocompleteKeyword>();

		/// <summary>
		/// Names of custom component tags, used to decide whether a tag also gets its own
		/// component-specific attributes.
		/// </summary>
		HashSet<string> customCompTags = new HashSet<string>();
		/// <summary>
		/// Per-tag attribute keywords for custom components. Only non-empty lists are stored, so a
		/// tag with no attributes is looked up again on each query.
		/// </summary>
		Dictionary<string, List<AutocompleteKeyword>> customCompAttributesCache = new Dictionary<string, List<AutocompleteKeyword>>();
		SvgImage svgTag;
		SvgImage svgStyle;
		SvgImage svgData;
		/// <summary>
		/// Both are set from the same object by SetAvailableImages. When the SVG collection is
		/// present, it is used for listing names and for item pictures.
		/// </summary>
		ImageCollection<SvgImage, SvgImageInfo> htmlImagesSvg;
		IImageCollection htmlImagesRaster;

		public event HtmlAutocompleteGenerateClassEventHandler GenerateClass;
		public event EventHandler EditHtmlImages;
		/// <summary>
		/// Raised through RaiseHasEvents to ask the owner which optional actions have subscribers
		/// before the matching popup items are offered.
		/// </summary>
		internal event HtmlSyntaxHasEventsEventHandler HasEvents;

		/// <summary>
		/// Fills the tag list from the built-in and custom-component lists, adds the fixed
		/// attribute list, and loads the tag, style and data icons from embedded resources.
		/// </summary>
		public HtmlAutocompleteHandler(SyntaxEdit ownerEdit)
			: base(ownerEdit) {
			foreach(string tag in DxHtmlKeywordsLists.GetTags())
				_tags.Add(new HtmlAutocompleteKeyword(tag, HtmlAutocompleteKeywordType.Tag));
			// Custom component tags are offered like other tags and also remembered, so
			// GetTagAttributesKeywords can add their own attributes.
			foreach(string tag in DxHtmlKeywordsLists.GetCustomComponentTags()) {
				_tags.Add(new HtmlAutocompleteKeyword(tag, HtmlAutocompleteKeywordType.Tag));
				customCompTags.Add(tag);
			}

			_attributes.Add(new HtmlAutocompleteKeyword("align", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("class", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("dx-class", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("height", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("href", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("id", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("name", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("onclick", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("src", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("style", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("tabindex", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("title", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("value", HtmlAutocompleteKeywordType.Attribute));
			_attributes.Add(new HtmlAutocompleteKeyword("width", HtmlAutocompleteKeywordType.Attribute));

			svgTag = GetSvg("Tag.svg");
			svgStyle = GetSvg("Style.svg");
			svgData = GetSvg("Data.svg");
		}

		/// <summary>
		/// Null when the owner uses another highlighter; ProcessNewLine and ProcessChar then do
		/// nothing.
		/// </summary>
		HtmlMarkupHighlighter Highlighter { get { return OwnerEdit.Highlighter as HtmlMarkupHighlighter; } }

		/// <summary>
		/// Angle brackets end a word, so typing '&lt;di' yields the word 'di'. Hyphens and
		/// underscores stay inside a word, so names such as 'dx-class' complete as one word.
		/// </summary>
		protected override bool IsWordSeparator(char c) {
			if(c == '<' || c == '>')
				return true;
			if(c == '-' || c == '_')
				return false;
			return base.IsWordSeparator(c);
		}

		/// <summary>
		/// Starts from the base word and narrows it by where the caret sits among the highlighter's
		/// elements. Outside any element, the word is kept only right after '&lt;' or inside a '${'
		/// placeholder. On a field-name element, only the flag is set. In an attribute value, the
		/// preceding attribute name and the full word around the caret are recorded. Past the tag
		/// name and outside a value, the lower-cased tag is stored for attribute completion.
		/// </summary>
		protected override AutocompleteContext GetContextUnderCaret(AutocompleteTaskInput input) {
			AutocompleteContext ctx = base.GetContextUnderCaret(input);

			HtmlAutocompleteContext ctxHtml = new HtmlAutocompleteContext();
			ctxHtml.Word = ctx.Word;
			ctxHtml.WordStartIndex = ctx.WordStartIndex;

			int ch = input.CharIndex;
			HtmlHighlightResult result = input.Highlight as HtmlHighlightResult;
			HtmlHighlightElement element = Highlighter.GetElementUnderCursor(result, EditController.Caret.State.LineIndex, ch);
			if(element == null) {
				// text area
				if(!AfterOpenTag(input.InputLine, ch))
					ctxHtml.Word = null;
				// Runs after the AfterOpenTag check, so a placeholder restores the word even when
				// that check cleared it.
				if(InFieldName(input.InputLine, ch)) {
					ctxHtml.Word = ctx.Word;
					ctxHtml.InFieldName = true;
				}
				return ctxHtml;
			}

			if(element.Type == HtmlHighlightElementType.FieldName) {
				ctxHtml.InFieldName = true;
				return ctxHtml;
			}

			HtmlHighlightAttributeElement attrElement = Highlighter.GetAttributeUnderCaret(element, ch);
			if(attrElement != null && attrElement.IsValue) {
				ctxHtml.InAttributeValue = true;
				// The attribute name is taken from the element before the value. WholeWord joins
				// the typed part with the characters after the caret, so class generation sees the
				// entire name.
				HtmlHighlightAttributeElement attribute = Highlighter.GetPrevAttribute(element, attrElement);
				if(attribute != null && !attribute.IsValue) {
					ctxHtml.Attribute = attribute.Text;
					ctxHtml.WholeWord = ctxHtml.Word + GetWordPartAfterCaret(input.InputLine, ch);
				}
			}

			// True when the caret is beyond the end of the tag name. For example, a name at column
			// 1 of length 3 ends at 4, so a caret at 5 is in the attribute area.
			if(element.ColumnIndex + element.Text.Length < ch) {// tag body
				if(attrElement == null || !attrElement.IsValue) {
					ctxHtml.InTagBodyAfterTagName = true;
					ctxHtml.Tag = element.Text.ToLowerInvariant();
				}
			}
			return ctxHtml;
		}

		/// <summary>
		/// Collects characters from the caret forward until the first separator or the end of the
		/// line. For example, from 'ab&gt;cd' it returns 'ab', because '&gt;' is a separator here.
		/// </summary>
		string GetWordPartAfterCaret(string text, int ch) {
			StringBuilder sb = new StringBuilder(128);
			for(int i = ch; i < text.Length; i++) {
				bool isSep = IsWordSeparator(text[i]);
				if(isSep)
					return sb.ToString();
				sb.Append(text[i]);
			}
			return sb.ToString();
		}

		/// <summary>
		/// True when the character just before the caret is '&lt;', e.g. line '&lt;' with caret 1.
		/// </summary>
		bool AfterOpenTag(string line, int caret) {
			return caret > 0 && line.Length > 0 && line.Length >= caret && line[caret - 1] == '<';
		}

		/// <summary>
		/// Fast check for a caret directly after '${', e.g. line 'x${' with caret 3; other
		/// positions fall through to the backward scan.
		/// </summary>
		bool InFieldName(string line, int caret) {
			if(line.Length >= 2 && caret >= 2 && caret <= line.Length && line[caret - 2] == '$' && line[caret - 1] == '{')
				return true;
			return InFieldNameDeep(line, caret);
		}
		/// <summary>
		/// Walks left from the caret. A tag bracket or quote ends the search with false, and so
		/// does a '}' met before any '{', since the caret then follows a closed placeholder. Once a
		/// '{' is found, a '$' further left gives true. For example, in '${na' with caret 4, the
		/// scan passes 'a' and 'n', finds '{' and then '$'.
		/// </summary>
		bool InFieldNameDeep(string line, int caret) {
			bool openBrace = false;
			int ch = caret - 1;
			while(ch >= 0) {
				char c = line[ch];
				if(c == '>' || c == '<' || c == '"' || c == '\'')
					return false;
				if(c == '}' && !openBrace)
					return false;
				if(!openBrace) {
					if(c == '{') {
						openBrace = true;
						ch--;
						continue;
					}
				}
				else {
					if(c == '$')
						return true;
				}
				ch--;
			}
			return false;
		}

		/// <summary>
		/// Replaces the style list. A null argument leaves it empty, and each name is flagged
		/// StrictLetterCase.
		/// </summary>
		public void SetAvailableStyles(IEnumerable<string> styles) {
			_styles.Clear();
			if(styles == null)
				return;
			foreach(string s in styles)
				_styles.Add(new HtmlAutocompleteKeyword(s, HtmlAutocompleteKeywordType.StyleName) { StrictLetterCase = true });
		}

		/// <summary>
		/// Replaces the field list used for '${' placeholders and value attributes. A null argument
		/// leaves it empty.
		/// </summary>
		public void SetAvailableFields(IEnumerable<string> fields) {
			_fields.Clear();
			if(fields == null)
				return;
			foreach(string s in fields)
				_fields.Add(new HtmlAutocompleteKeyword(s, HtmlAutocompleteKeywordType.FieldName) { StrictLetterCase = true });
		}

		/// <summary>
		/// Replaces the names offered for the name attribute. A null argument leaves the list
		/// empty.
		/// </summary>
		public void SetAvailableRepositoryItems(IEnumerable<string> names) {
			_repositoryItems.Clear();
			if(names == null)
				return;
			foreach(string s in names)
				_repositoryItems.Add(new HtmlAutocompleteKeyword(s, HtmlAutocompleteKeywordType.RepositoryItem) { StrictLetterCase = true });
		}

		/// <summary>
		/// Accepts an SVG image collection or an IImageCollection. Any other object, or null,
		/// leaves the list empty and makes HasHtmlImages false, so src values get no image
		/// suggestions.
		/// </summary>
		public void SetAvailableImages(object htmlImages) {
			_images.Clear();
			htmlImagesSvg = htmlImages as ImageCollection<SvgImage, SvgImageInfo>;
			htmlImagesRaster = htmlImages as IImageCollection;

			if(htmlImagesSvg != null) {
				foreach(SvgImageInfo _i in htmlImagesSvg.ImageInfos)
					_images.Add(new HtmlAutocompleteKeyword(_i.Name, HtmlAutocompleteKeywordType.HtmlImage) { StrictLetterCase = true });
			}
			else if(htmlImagesRaster != null) {
				ReadOnlyCollection<ImageInfo> images = htmlImagesRaster.GetImageList();
				foreach(ImageInfo _i in images)
					_images.Add(new HtmlAutocompleteKeyword(_i.Name, HtmlAutocompleteKeywordType.HtmlImage) { StrictLetterCase = true });
			}
		}

		/// <summary>
		/// Attribute values are checked first: class gives style names, src gives images or
		/// placeholder fields, value gives fields only after '${', name gives repository items, and
		/// any other attribute gives no popup. Outside values, the tag body gives attributes, a
		/// placeholder gives fields, and a remaining word gives tag names. A null Word means the
		/// caret is not right after '&lt;'.
		/// </summary>
		protected override IEnumerable<AutocompleteKeyword> QueryPopupItems(AutocompleteContext ctx) {
			HtmlAutocompleteContext ctxHtml = ctx as HtmlAutocompleteContext;
			if(ctxHtml.InAttributeValue) {
				if(ctxHtml.AttributeIs("class"))
					return GetStylesKeywords(ctxHtml);
				if(ctxHtml.AttributeIs("src"))
					return GetImgSrcKeywords(ctxHtml);
				if(ctxHtml.AttributeIs("value"))
					return GetFieldsKeywords(ctxHtml);
				if(ctxHtml.AttributeIs("name"))
					return GetFilteredItems(ctx, _repositoryItems);
				return null;
			}
			if(ctxHtml.InTagBodyAfterTagName)
				return GetTagAttributesKeywords(ctxHtml);
			if(ctxHtml.InFieldName)
				return GetFilteredItems(ctx, _fields);
			if(ctxHtml.Word == null)
				return null;
			return GetFilteredItems(ctx, _tags);
		}

		/// <summary>
		/// Starts from the built-in attribute list. For a custom component tag, it appends that
		/// component's own attributes, which are fetched from DxHtmlDocument on first use and
		/// cached when non-empty.
		/// </summary>
		private IEnumerable<AutocompleteKeyword> GetTagAttributesKeywords(HtmlAutocompleteContext ctxHtml) {
			IEnumerable<AutocompleteKeyword> res = GetFilteredItems(ctxHtml, _attributes);
			bool isCustomComponent = !string.IsNullOrEmpty(ctxHtml.Tag) && customCompTags.Contains(ctxHtml.Tag);
			if(isCustomComponent) {
				List<AutocompleteKeyword> customCompAttrs;
				if(!customCompAttributesCache.TryGetValue(ctxHtml.Tag, out customCompAttrs)) {
					customCompAttrs = new List<AutocompleteKeyword>();
					IReadOnlyCollection<string> attrs = DxHtmlDocument.GetCustomTagAttributes(ctxHtml.Tag);
					if(attrs != null) {
						foreach(var a in attrs)
							customCompAttrs.Add(new HtmlAutocompleteKeyword(a, HtmlAutocompleteKeywordType.Attribute) { StrictLetterCase = true });
						if(attrs.Count > 0)
							customCompAttributesCache[ctxHtml.Tag] = customCompAttrs;
					}
				}
				res = res.Concat(GetFilteredItems(ctxHtml, customCompAttrs));
			}
			return res;
		}

		/// <summary>
		/// Offers matching style names. It appends a 'Generate ... Class' item when a word has been
		/// typed, that word matches no style exactly, and the owner handles GenerateClass. With no
		/// matching styles, that item is offered on its own only while the current autocomplete
		/// result is in AppendList mode.
		/// </summary>
		IEnumerable<AutocompleteKeyword> GetStylesKeywords(HtmlAutocompleteContext ctxHtml) {
			bool createMode = string.IsNullOrEmpty(ctxHtml.Word);
			IEnumerable<AutocompleteKeyword> res = GetFilteredItems(ctxHtml, _styles);
			var hasEvents = RaiseHasEvents();
			if(res != null && res.Any()) {
				// Lower-cases both sides, so a style that differs only in letter case still counts
				// as existing and suppresses the generate item.
				bool exists = res.FirstOrDefault(x => x.Keyword.ToLowerInvariant() == ctxHtml.WholeWord.ToLowerInvariant()) != null;
				if(!createMode && !exists && hasEvents.HasGenerateClass)
					return res.Concat(CreateGenerateKeywords(ctxHtml));
				return res;
			}
			else {
				if(!createMode && AutocompleteResult != null && AutocompleteResult.Mode == AutoCompleteMode.AppendList && hasEvents.HasGenerateClass)
					return CreateGenerateKeywords(ctxHtml);
				return null;
			}
		}

		/// <summary>
		/// After '${', the src value is a placeholder, so field names are offered instead of
		/// images. Otherwise image names are listed once images are set, and an 'Edit Html
		/// Images..' item is appended, or shown alone, when the owner handles EditHtmlImages.
		/// </summary>
		IEnumerable<AutocompleteKeyword> GetImgSrcKeywords(HtmlAutocompleteContext ctxHtml) {
			string line = GetLineUnderCaret();
			// Checks the two characters before the word start. In '<img src="${na' the word starts
			// at 12, and positions 10 and 11 hold '$' and '{'.
			bool hasPlaceholderPrefix = line.Length > 2 && ctxHtml.WordStartIndex > 1 && line[ctxHtml.WordStartIndex - 2].Equals('$') && line[ctxHtml.WordStartIndex - 1].Equals('{');
			if(hasPlaceholderPrefix) {
				return GetFilteredItems(ctxHtml, _fields);
			}

			if(HasHtmlImages) {
				IEnumerable<AutocompleteKeyword> res = GetFilteredItems(ctxHtml, _images);
				var hasEvents = RaiseHasEvents();
				if(res != null && res.Any()) {
					if(!hasEvents.HasEditHtmlImages)
						return res;
					return res.Concat(CreateEditHtmlImagesKeywords(ctxHtml, false));
				}
				else {
					if(!hasEvents.HasEditHtmlImages)
						return null;
					return CreateEditHtmlImagesKeywords(ctxHtml, false);
				}
			}
			return null;
		}

		/// <summary>
		/// Field names for a value attribute are offered only inside a '${' placeholder; a plain
		/// value gets no popup.
		/// </summary>
		IEnumerable<AutocompleteKeyword> GetFieldsKeywords(HtmlAutocompleteContext ctxHtml) {
			string line = GetLineUnderCaret();
			bool hasPlaceholderPrefix = line.Length > 2 && ctxHtml.WordStartIndex > 1 && line[ctxHtml.WordStartIndex - 2].Equals('$') && line[ctxHtml.WordStartIndex - 1].Equals('{');
			if(hasPlaceholderPrefix) {
				return GetFilteredItems(ctxHtml, _fields);
			}
			return null;
		}

		/// <summary>
		/// Returns all-false flags when nobody handles HasEvents, which keeps the optional action
		/// items out of the popup.
		/// </summary>
		HtmlSyntaxHasEventsEventArgs RaiseHasEvents() {
			HtmlSyntaxHasEventsEventArgs e = new HtmlSyntaxHasEventsEventArgs();
			if(HasEvents != null)
				HasEvents(this, e);
			return e;
		}

		bool HasHtmlImages { get { return htmlImagesSvg != null || htmlImagesRaster != null; } }

		/// <summary>
		/// A null or empty word means nothing has been typed yet, so the whole source list is
		/// returned unfiltered.
		/// </summary>
		IEnumerable<AutocompleteKeyword> GetFilteredItems(AutocompleteContext ctx, IEnumerable<AutocompleteKeyword> source) {
			if(!string.IsNullOrEmpty(ctx.Word))
				return GetStartsWithItems(ctx, source);
			return source;
		}

		/// <summary>
		/// For example, WholeWord 'card' gives the item text "Generate 'card' Class".
		/// </summary>
		IEnumerable<AutocompleteKeyword> CreateGenerateKeywords(HtmlAutocompleteContext ctx) {
			string text = string.Format("Generate '{0}' Class", ctx.WholeWord);
			return new List<AutocompleteKeyword>() { new HtmlAutocompleteKeyword(text, HtmlAutocompleteKeywordType.GenerateClass) };
		}

		/// <summary>
		/// The create flag picks between 'Add' and 'Edit' wording for the action item.
		/// </summary>
		IEnumerable<AutocompleteKeyword> CreateEditHtmlImagesKeywords(HtmlAutocompleteContext ctx, bool create) {
			string text = create ? "Add Html Images.." : "Edit Html Images..";
			return new List<AutocompleteKeyword>() { new HtmlAutocompleteKeyword(text, HtmlAutocompleteKeywordType.EditHtmlImages) };
		}

		/// <summary>
		/// Returns the text to insert on Enter, which is the enclosing tag's indent plus a tab. If
		/// the caret sits before the tag's close on the same line with only whitespace between, it
		/// returns the indented line, a newline and the outer indent, which puts the close tag on
		/// its own line. It also records a caret target on the middle line. A collapsed line is
		/// first mapped to the next visible line. Returns null when there is no HTML highlighter or
		/// no enclosing tag.
		/// </summary>
		protected internal override string ProcessNewLine(Document document, CaretState caret) {
			if(Highlighter == null)
				return null;

			int lineIndex = caret.LineIndex;
			int ch = caret.CharIndex;
			if(OwnerEdit.FoldingManager.IsCollapsed(lineIndex)) {
				lineIndex = OwnerEdit.FoldingManager.GetNextVisibleIndex(lineIndex);
				ch = OwnerEdit.FoldingManager.GetLineContextEnd(lineIndex);
			}
			// Re-highlights the whole document text so element positions match the current
			// content.
			HtmlHighlightResult result = Highlighter.Process(new HighlightTaskInput(document.Owner.Text)) as HtmlHighlightResult;
			HtmlHighlightElement prevTag = Highlighter.GetContainedTag(result, lineIndex, ch);
			if(prevTag == null)
				return null;

			// The close must lie on the caret's line, past the caret, for the caret to be between
			// the tags.
			if(prevTag.Close != null && prevTag.Close.LineIndex == caret.LineIndex && prevTag.Close.ColumnIndex >= caret.CharIndex + 1) {
				string text = result.Lines[caret.LineIndex].Text;
				if(!AnyCharBetweenTags(prevTag, prevTag.Close, text)) {
					// X holds the line and Y the character, so the caret lands on the new middle
					// line right after the indent and its tab.
					caretPos = new Point(caret.LineIndex + 1, prevTag.Indent.Length + 1);
					return prevTag.Indent + "\t" + Environment.NewLine + prevTag.Indent;
				}
			}
			return prevTag.Indent + "\t";
		}
		/// <summary>
		/// Measures the gap between the open tag's '&gt;' and the close tag's '&lt;/'. The +1 and
		/// -2 step over those characters. For '&lt;div&gt; &lt;/div&gt;', with the name at 1 and
		/// the close name at 8, start is 5 and length is 1; the single space is whitespace, so the
		/// result is false.
		/// </summary>
		bool AnyCharBetweenTags(HighlightElement open, HighlightElement close, string line) {
			int start = open.ColumnIndex + open.Length + 1;
			int end = close.ColumnIndex - 2;
			int len = end - start;
			if(len <= 0)
				return false;
			string s = line.Substring(start, len);
			for(int ch = 0; ch < s.Length; ch++) {
				if(!char.IsWhiteSpace(s[ch]))
					return true;
			}
			return false;
		}

		/// <summary>
		/// Caret target set by ProcessNewLine and cleared after one use by
		/// UpdateCaretPositionAfterNewLine.
		/// </summary>
		Point? caretPos;

		/// <summary>
		/// Applies and clears a pending target from ProcessNewLine; with no target, the base
		/// handler decides.
		/// </summary>
		protected internal override bool UpdateCaretPositionAfterNewLine(CaretState state) {
			if(caretPos != null) {
				state.LineIndex = caretPos.Value.X;
				state.CharIndex = caretPos.Value.Y;
				caretPos = null;
				return true;
			}
			return base.UpdateCaretPositionAfterNewLine(state);
		}

		/// <summary>
		/// When '&gt;' completes an open tag, inserts the matching '&lt;/name&gt;' at the caret and
		/// resets the undo manager. When '/' follows '&lt;', completes the current tag's name and
		/// adds '&gt;' unless one already follows. Other characters go to the base handler.
		/// </summary>
		protected internal override void ProcessChar(Document document, CaretState caret, char ch) {
			if(Highlighter == null)
				return;

			if(ch == '>') {
				HtmlHighlightResult result = Highlighter.Process(new HighlightTaskInput(document.Owner.Text)) as HtmlHighlightResult;
				HtmlHighlightElement tag = Highlighter.GetTagBeforeCursor(result, caret.LineIndex, caret.CharIndex);
				if(tag == null)
					return;

				if(tag.Type == HtmlHighlightElementType.OpenTag) {
					// A close is still inserted when the tag already has a close but its topmost
					// ancestor is unclosed.
					if(tag.Close == null || !CheckParentIsClosed(tag)) {
						Document newLine = new Document(document.Owner);
						newLine.SetText("</" + tag.Text + ">", true, true);
						document.Insert(caret.LineIndex, caret.CharIndex, newLine);
						EditController.UndoManager.Reset();
						document.Owner.OnDocumentTextChanged();
					}
				}
			}
			else if(ch == '/') {
				HtmlHighlightResult result = Highlighter.Process(new HighlightTaskInput(document.Owner.Text)) as HtmlHighlightResult;

				if(result.Current != null) {
					if(!TagEndsWithClosingChar(result, result.Current, caret))
						return;

					Line line = result.Lines[caret.LineIndex];
					int ch1 = caret.GetLeadingCharIndex();
					// Requires '<' two positions before the leading caret index, meaning the text
					// just typed is '</'.
					bool nIsTag = PrevCharIsOpenTag(line.Text, ch1 - 2);
					if(!nIsTag)
						return;
					bool nIsCloseChar = NextCharIsCloseTag(line.Text, ch1);
					Document newLine = new Document(document.Owner);
					string closeText = result.Current.Text;
					if(!nIsCloseChar)
						closeText += ">";
					newLine.SetText(closeText, true, true);
					document.Insert(caret.LineIndex, caret.CharIndex, newLine);
					document.Owner.OnDocumentTextChanged();
				}
			}
			else
				base.ProcessChar(document, caret, ch);
		}

		/// <summary>
		/// True only when the character right after the tag name is '&gt;' and, if the tag is on
		/// the caret's line, the caret is past that point. A tag that ends at the line end gives
		/// false.
		/// </summary>
		bool TagEndsWithClosingChar(HtmlHighlightResult result, HtmlHighlightElement tag, CaretState caret) {
			string text = result.Lines[tag.LineIndex].Text;
			int tagEnd = tag.ColumnIndex + tag.Length;
			if(tagEnd >= text.Length)
				return false;
			int caretCh = caret.GetLeadingCharIndex();
			if(tag.LineIndex == caret.LineIndex && caretCh <= tagEnd)
				return false;
			return text[tagEnd] == '>';
		}

		/// <summary>
		/// Returns false for a negative index or empty text.
		/// </summary>
		bool PrevCharIsOpenTag(string text, int start) {
			if(start < 0 || text.Length == 0)
				return false;
			return text[start] == '<';
		}

		/// <summary>
		/// Skips whitespace from start. True only if the first non-space character is '&gt;', so '
		/// &gt;' counts and the end of the line does not.
		/// </summary>
		bool NextCharIsCloseTag(string text, int start) {
			for(int ch = start; ch < text.Length; ch++) {
				char c = text[ch];
				if(!char.IsWhiteSpace(c)) {
					return c == '>';
				}
			}
			return false;
		}

		/// <summary>
		/// Climbs to the topmost ancestor and reports whether it is closed. A root that is not an
		/// open tag counts as closed.
		/// </summary>
		bool CheckParentIsClosed(HtmlHighlightElement el) {
			if(el == null)
				return true;
			if(el.Parent != null)
				return CheckParentIsClosed((HtmlHighlightElement)el.Parent);
			return el.Type != HtmlHighlightElementType.OpenTag || el.Close != null;
		}

		/// <summary>
		/// The two action items raise their events instead of inserting text, and GenerateClass
		/// receives the whole word under the caret as ClassName. An attribute is inserted followed
		/// by '=""', and the caret moves back one position to sit between the quotes.
		/// </summary>
		protected override void ApplySelectedItem(AutocompleteContext ctx, AutocompleteKeyword kw) {
			HtmlAutocompleteKeyword htmlKw = kw as HtmlAutocompleteKeyword;
			if(htmlKw.Type == HtmlAutocompleteKeywordType.GenerateClass) {
				HtmlAutocompleteContext ctxHtml = ctx as HtmlAutocompleteContext;
				if(GenerateClass != null)
					GenerateClass(OwnerEdit, new HtmlAutocompleteGenerateClassEventEventArgs() { ClassName = ctxHtml.WholeWord });
				return;
			}
			if(htmlKw.Type == HtmlAutocompleteKeywordType.EditHtmlImages) {
				if(EditHtmlImages != null)
					EditHtmlImages(OwnerEdit, EventArgs.Empty);
				return;
			}
			base.ApplySelectedItem(ctx, kw);
			if(htmlKw.Type == HtmlAutocompleteKeywordType.Attribute) {
				EditController.InputHandler.Insert("=\"\"");
				EditController.Caret.State.SetCharIndex(EditController.Caret.State.GetLeadingCharIndex() - 1, false);
			}
		}

		/// <summary>
		/// Picks an icon by keyword type. Image names show their own picture, action items show
		/// none, and any other keyword falls back to the base.
		/// </summary>
		protected override void SetKeywordImage(ImageOptions io, AutocompleteKeyword kw) {
			HtmlAutocompleteKeyword htmlKw = kw as HtmlAutocompleteKeyword;
			if(htmlKw != null) {
				switch(htmlKw.Type) {
					case HtmlAutocompleteKeywordType.Tag:
						io.SvgImage = svgTag;
						return;
					case HtmlAutocompleteKeywordType.Attribute:
						io.SvgImage = SvgAttribute;
						return;
					case HtmlAutocompleteKeywordType.StyleName:
						io.SvgImage = svgStyle;
						return;
					case HtmlAutocompleteKeywordType.FieldName:
						io.SvgImage = svgData;
						return;
					case HtmlAutocompleteKeywordType.HtmlImage:
						SetImageFromHtmlImages(io, kw.Keyword);
						return;
					case HtmlAutocompleteKeywordType.GenerateClass:
						return;
					case HtmlAutocompleteKeywordType.EditHtmlImages:
						return;
				}
			}
			base.SetKeywordImage(io, kw);
		}

		/// <summary>
		/// Uses the SVG collection when present; otherwise the lookup goes to the raster
		/// collection, if one is set.
		/// </summary>
		void SetImageFromHtmlImages(ImageOptions io, string name) {
			if(htmlImagesSvg != null)
				io.SvgImage = htmlImagesSvg[name];
			else
				io.Image = htmlImagesRaster?.GetImage(name);
		}

		/// <summary>
		/// Action items get a fixed image offset and reset normal appearance, plus the
		/// look-and-feel link colour unless the row is selected.
		/// </summary>
		protected override void ListBox_CustomizeItem(object sender, CustomizeTemplatedItemEventArgs e) {
			ListBoxControl lb = sender as ListBoxControl;
			HtmlAutocompleteKeyword kw = e.DataItem as HtmlAutocompleteKeyword;
			if(kw != null) {
				if(kw.Type == HtmlAutocompleteKeywordType.GenerateClass || kw.Type == HtmlAutocompleteKeywordType.EditHtmlImages) {
					TemplatedItemElement el = e.TemplatedItem.GetElementByName("keyword");
					el.ImageLocation = new Point(3, 0);
					el.Appearance.Normal.Reset();
					if(e.Index != lb.SelectedIndex) {
						el.Appearance.Normal.ForeColor = BaseControlViewInfo.GetLinkColorCore(Color.Empty, OwnerEdit.LookAndFeel);
					}
				}
			}
			base.ListBox_CustomizeItem(sender, e);
		}

		/// <summary>
		/// Loads an embedded SVG from this assembly under the SyntaxEdit images resource prefix.
		/// </summary>
		SvgImage GetSvg(string name) {
			return SvgImage.FromResources(@"DevExpress.XtraEditors.Images.SVG.SyntaxEdit." + name, GetType().Assembly);
		}
	}

	/// <summary>
	/// Sent with the GenerateClass event; ClassName is the whole word under the caret.
	/// </summary>
	public class HtmlAutocompleteGenerateClassEventEventArgs : EventArgs {
		public string ClassName { get; set; }
	}

	/// <summary>
	/// Filled by HasEvents handlers to report which optional events the owner handles.
	/// </summary>
	class HtmlSyntaxHasEventsEventArgs : EventArgs {
		public bool HasGenerateClass { get; set; }
		public bool HasClassValueClick { get; set; }
		public bool HasEditHtmlImages { get; set; }
	}
}
