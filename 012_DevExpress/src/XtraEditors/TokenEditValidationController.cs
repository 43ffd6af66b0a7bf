/*
 * Turns typed text into tokens for a RepositoryItemTokenEdit. Text is split on the configured
 * separators, and each part is first looked up in the string cache, where a hit is selected. In
 * Manual edit mode only, a miss goes through the ValidateToken event. An accepted token is then
 * fetched or created by value in the object cache, added to the properties and optionally
 * selected.
 */
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using System;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Linq;

namespace DevExpress.XtraEditors {
	[EditorBrowsable(EditorBrowsableState.Never)]
	[Browsable(false)]
	public class TokenEditValidationController : IDisposable {
		RepositoryItemTokenEdit properties;
		public TokenEditValidationController(RepositoryItemTokenEdit properties) {
			this.properties = properties;
		}
		public static string[] GetKeys(string editValue, RepositoryItemTokenEdit properties) {
			return GetKeys(editValue, properties.GetSeparators());
		}
		protected internal static string[] GetKeys(string editValue, StringCollection separators) {
			return StringSplitHelper.SplitSimple(editValue, separators).ToArray();
		}
		/// <summary>
		/// False when the text yields no keys. Otherwise it is true only if every key produced a
		/// token. All keys are processed even after a failure, so valid parts are still selected;
		/// for example, "a,b" with b rejected selects a and returns false.
		/// </summary>
		public bool DoValidate(string text) {
			string[] keys = GetKeys(text, properties);
			if(keys.Length < 1) return false;
			bool result = true;
			for(int i = 0; i < keys.Length; i++) {
				if(DoValidateCore(keys[i], true) == null) result = false;
			}
			return result;
		}
		public virtual TokenEditToken DoValidateCore(string text, bool isSelectToken) {
			// A cached token is selected even when isSelectToken is false.
			TokenEditTokenCacheBase stringCache = this.Properties.GetStringCache();
			if(stringCache.Contains(text)) return this.Properties.EnsureTokenSelected(stringCache[text]);
			if(this.Properties.EditMode != TokenEditMode.Manual) return null;
			return BuildToken(text, isSelectToken);
		}
		public bool AllowValidation { get { return this.Properties.EditMode == TokenEditMode.Manual; } }
		public void Dispose() {
			properties = null;
		}
		public RepositoryItemTokenEdit Properties { get { return properties; } }
		protected virtual TokenEditToken BuildToken(string text, bool isSelectToken) {
			TokenEditValidateTokenEventArgs tokenEventArgs = CreateTokenEventArgs(text);
			if(tokenEventArgs == null) return null;
			TokenEditToken token = GetTokenForUnboundMode(tokenEventArgs);
			if(isSelectToken) this.Properties.EnsureTokenSelected(token);
			return token;
		}
		TokenEditValidateTokenEventArgs CreateTokenEventArgs(string text) {
			TokenEditValidateTokenEventArgs args = new TokenEditValidateTokenEventArgs(text);
			// Returns null when the ValidateToken handlers reject the text. A missing Value falls
			// back to Description.
			if(!this.Properties.RaiseValidateToken(args)) return null;
			if(args.Value == null) args.Value = args.Description;
			return args;
		}
		TokenEditToken GetTokenForUnboundMode(TokenEditValidateTokenEventArgs e) {
			// A token with an equal value is reused; the factory runs only on a miss and marks the
			// new token as auto-populated.
			return this.Properties.GetObjectCache().GetOrCreateToken(e.Value, () => CreateAndSaveToken(e.Description, e.Value, true));
		}
		TokenEditToken CreateAndSaveToken(string description, object value, bool autoPopulated) {
			TokenEditToken token = this.Properties.CreateToken(description, value, autoPopulated);
			this.Properties.AddToken(token);
			return token;
		}
	}
}
