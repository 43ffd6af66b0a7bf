/*
 * Token cache keyed by the string form of each token's Value, so values with equal text collide; a
 * null Value gives a null key.
 */
using System.ComponentModel;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class TokenEditStringCache : TokenEditTokenCacheBase {
        public TokenEditStringCache() { }
        protected override string KeyPath {
            get { return "TokenEditToken.Value.ToString()"; }
        }
        protected override object GetKeyCore(TokenEditToken token) {
            return token.Value?.ToString();
        }
    }
}
