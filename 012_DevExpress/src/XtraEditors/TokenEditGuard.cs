/*
 * Rejects any type not assignable to Enum by throwing the ArgumentException built in
 * TokenEditExceptionHelper.
 */
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class TokenEditGuard {
        public static void CheckIfArgumentIsEnum(Type type) {
            // System.Enum itself also passes this check.
            if(!typeof(Enum).IsAssignableFrom(type)) {
                TokenEditExceptionHelper.ThrowInvalidArgumentTypeException(typeof(Enum).Name);
            }
        }
    }
}
