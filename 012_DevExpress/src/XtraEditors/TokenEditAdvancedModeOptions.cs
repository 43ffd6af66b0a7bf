/*
 * A token-editor version of the text editor's advanced-mode options that adds no members of its
 * own.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class TokenEditAdvancedModeOptions : TextEditAdvancedModeOptions {
		public TokenEditAdvancedModeOptions(RepositoryItemTokenEdit owner) : base(null) {
		}
	}
}
