/*
 * Token cache keyed by each token's Value itself; the key path string names that key in
 * duplicate-token error messages.
 */
using System.ComponentModel;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class TokenEditObjectCache : TokenEditTokenCacheBase {
        public TokenEditObjectCache() { }
        protected override string KeyPath {
            get { return "TokenEditToken.Value";  }
        }
        protected override object GetKeyCore(TokenEditToken token) {
            return token.Value;
        }
    }
}
