/*
 * Passes a token's description, value and bounds unchanged to the token event base.
 */
using System.Drawing;
namespace DevExpress.XtraEditors {
    public class TokenEditTokenMouseEnterEventArgs : TokenEditTokenBasedEventArgsBase {
        public TokenEditTokenMouseEnterEventArgs(string description, object value, Rectangle bounds) : base(description, value, bounds) { }
    }
}
