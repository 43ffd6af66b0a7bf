/*
 * Base for token event data that holds a token's description, value and bounds, fixed at
 * construction and readable afterwards.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
    public abstract class TokenEditTokenBasedEventArgsBase : EventArgs {
        string description;
        object valueCore;
        Rectangle bounds;
        public TokenEditTokenBasedEventArgsBase(string description, object value, Rectangle bounds) {
            this.description = description;
            this.valueCore = value;
            this.bounds = bounds;
        }
        /// <summary>
        /// Builds any subclass by reflection, passing the token's description and value and the
        /// info's bounds in that order; a subclass without a public constructor taking those three
        /// makes Activator throw.
        /// </summary>
        internal static T Create<T>(TokenEditTokenInfo tokenInfo) where T : TokenEditTokenBasedEventArgsBase {
            object value = tokenInfo.Token.Value;
            return Activator.CreateInstance(typeof(T), new object[] { tokenInfo.Token.Description, value, tokenInfo.Bounds }) as T;
        }
        public override string ToString() {
            return string.Format("Token: {0}, Bounds: {1}", Description, Bounds.ToString());
        }
        public string Description { get { return description; } }
        public Rectangle Bounds { get { return bounds; } }
        public object Value { get { return valueCore; } }
    }
}
