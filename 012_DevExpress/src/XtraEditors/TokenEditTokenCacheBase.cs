/*
 * Hash table of a token editor's tokens, keyed by a value that a subclass derives from each token.
 * Update clears the table and re-adds every token from the repository item's Tokens. A null key is
 * stored under a shared null placeholder, and a duplicate key throws an InvalidOperationException
 * naming the key path.
 */
using System;
using System.Collections;
using System.ComponentModel;
using DevExpress.Data.Helpers;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public abstract class TokenEditTokenCacheBase {
        Hashtable items;

        public TokenEditTokenCacheBase() {
            items = new Hashtable();
        }
        public void Update(RepositoryItemTokenEdit properties) {
            DoUpdate(properties);
        }
        public int Size { get { return Items.Count; } }
        public bool Contains(object key) {
            // Null lookups map to the same placeholder used when adding, so a token with a null
            // key can still be found.
            return Items.ContainsKey(key ?? BaseRowsKeeper.NullObject);
        }
        public TokenEditToken this[object key] {
            get {
                return Items[key ?? BaseRowsKeeper.NullObject] as TokenEditToken;
            }
        }
        internal TokenEditToken GetOrCreateToken(object key, Func<TokenEditToken> factory) {
            // Unlike the indexer, this does not replace a null key with the placeholder. On a miss
            // it returns the factory's token without adding it to the table.
            return Items[key] as TokenEditToken ?? factory();
        }
        protected void AddItem(TokenEditToken token) {
            object key = GetKey(token) ?? BaseRowsKeeper.NullObject;
            // Hashtable.Add throws ArgumentException on a duplicate key, and that is rethrown as
            // InvalidOperationException with the original as the inner exception.
            try { Items.Add(key, token); }
            catch (ArgumentException ex) { TokenEditExceptionHelper.ThrowInvalidTokenException(token, KeyPath, ex); }
        }
        protected object GetKey(TokenEditToken token) {
            return GetKeyCore(token);
        }
        protected virtual void DoUpdate(RepositoryItemTokenEdit properties) {
            // Clearing first makes the table reflect only the current Tokens; if a duplicate
            // throws partway through, the tokens added before it remain.
            Items.Clear();
            foreach(TokenEditToken token in properties.Tokens) {
                AddItem(token);
            }
        }
        protected Hashtable Items { get { return items; } }
        protected abstract object GetKeyCore(TokenEditToken token);
        protected abstract string KeyPath { get; }
    }
}
