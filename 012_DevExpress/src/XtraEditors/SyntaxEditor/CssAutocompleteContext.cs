/*
 * Holds autocomplete state for CSS editing: a context that adds class, attribute and value strings
 * to the base context, and a keyword that pairs its text with a keyword type.
 */
using System;


namespace DevExpress.XtraEditors.SyntaxEditor {
	class CssAutocompleteContext : AutocompleteContext {
		public string Class { get; set; }
		public string Attribute { get; set; }
		public string Value { get; set; }
	}

	class CssAutocompleteKeyword : AutocompleteKeyword {
		public CssAutocompleteKeyword(string keyword, CssAutocompleteKeywordType type)
			: base(keyword) {
			this.Type = type;
		}

		public CssAutocompleteKeywordType Type { get; set; }
	}
}
