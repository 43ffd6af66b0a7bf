// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.DefaultEditorsRepository.
using System;
using System.Collections.Generic;
using System.ComponentModel;
namespace DevExpress.XtraEditors.Repository {
    /// <summary>Gives the editor settings for a type of value: a text editor for every type here.</summary>
    public class DefaultEditorsRepository : Component {
        public List<RepositoryItem> Items { get; } = new List<RepositoryItem>();
        public virtual RepositoryItem GetRepositoryItem(Type type) {
            var item = new RepositoryItemTextEdit();
            Items.Add(item);
            return item;
        }
        public static bool IsNumeric(Type type) {
            switch (Type.GetTypeCode(Nullable.GetUnderlyingType(type) ?? type)) {
                case TypeCode.Byte: case TypeCode.SByte: case TypeCode.Int16: case TypeCode.UInt16: case TypeCode.Int32:
                case TypeCode.UInt32: case TypeCode.Int64: case TypeCode.UInt64: case TypeCode.Single: case TypeCode.Double:
                case TypeCode.Decimal: return true;
                default: return false;
            }
        }
    }
}
