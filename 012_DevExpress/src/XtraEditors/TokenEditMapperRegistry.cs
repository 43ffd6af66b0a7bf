/*
 * Selects one of three edit value mappers according to the token editor's value type and keeps it
 * as the current mapper. The three mappers are created once per registry and then reused.
 * GetMapper returns null until UpdateMapper has been called.
 */
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors {
    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class TokenEditMapperRegistry {
        readonly TokenEditListEditValueMapper editList = new TokenEditListEditValueMapper();
        readonly TokenEditStringEditValueMapper editString = new TokenEditStringEditValueMapper();
        readonly TokenEditEnumEditValueMapper editEnum = new TokenEditEnumEditValueMapper();
        TokenEditValueMapperBase editValueMapper;

        public TokenEditMapperRegistry() {
            editValueMapper = null;
        }
        public void UpdateMapper(TokenEditValueType editValueType) {
            UpdateMapperCore(editValueType);
        }
        public TokenEditValueMapperBase GetMapper() {
            return editValueMapper;
        }
        protected void UpdateMapperCore(TokenEditValueType editValueType) {
            editValueMapper = GetMapperCore(editValueType);
        }
        protected virtual TokenEditValueMapperBase GetMapperCore(TokenEditValueType editValueType) {
            switch(editValueType) {
                case TokenEditValueType.List:
                    return editList;
                case TokenEditValueType.String:
                    return editString;
                case TokenEditValueType.Enum:
                    return editEnum;
                default:
                    // Any value other than List, String or Enum throws, and the previously
                    // selected mapper stays in place because the assignment never happens.
                    throw new ArgumentException(string.Format("The '{0}' mapper type isn't supported", editValueType.ToString()));
            }
        }
    }
}
