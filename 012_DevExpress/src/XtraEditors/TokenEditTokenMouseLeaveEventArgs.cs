/*
 * Adds nothing of its own, forwarding description, value and bounds to the token event base.
 */
using System.Drawing;

namespace DevExpress.XtraEditors {
    public class TokenEditTokenMouseLeaveEventArgs : TokenEditTokenBasedEventArgsBase {
        public TokenEditTokenMouseLeaveEventArgs(string description, object value, Rectangle bounds) : base(description, value, bounds) { }
    }
}
