/*
 * Builds and throws the exceptions used by token editor code. One is an InvalidOperationException
 * naming a token whose key duplicates another's; the other is an ArgumentException for a parameter
 * of the wrong type.
 */
using System;
using System.ComponentModel;
using DevExpress.Logify;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class TokenEditExceptionHelper {
        [LogifyIgnoreException]
        public static void ThrowInvalidTokenException(TokenEditToken token, string propertyName, Exception innerException = null) {
            throw new InvalidOperationException(GetInvalidTokenExceptionMessage(token, propertyName), innerException);
        }
        [LogifyIgnoreException]
        public static void ThrowInvalidArgumentTypeException(string expectedTypeName) {
            throw new ArgumentException(string.Format("Parameter must be of type {0}", expectedTypeName));
        }
        static string GetInvalidTokenExceptionMessage(TokenEditToken token, string propertyName) {
            // Placeholder {1} receives the key path and {0} the token's Description, so the
            // arguments appear in swapped order in the message text.
            return string.Format("The TokenEdit cannot display tokens with the same {1} property values. Please set a unique value for the '{0}' token.",
                token.Description, propertyName);
        }
    }
}
