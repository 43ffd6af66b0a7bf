// Stand-in for Microsoft.Data.SqlClient: SqlParameter.
using System;
using System.Data;
using System.Data.Common;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlParameter : DbParameter, ICloneable
    {
        private SqlDbType _sqlDbType = SqlDbType.NVarChar;
        private bool _typeSet;
        private object _value;

        public SqlParameter() { }
        public SqlParameter(string parameterName, object value) { ParameterName = parameterName; Value = value; }
        public SqlParameter(string parameterName, SqlDbType dbType) { ParameterName = parameterName; SqlDbType = dbType; }
        public SqlParameter(string parameterName, SqlDbType dbType, int size) : this(parameterName, dbType) { Size = size; }
        public SqlParameter(string parameterName, SqlDbType dbType, int size, string sourceColumn) : this(parameterName, dbType, size) { SourceColumn = sourceColumn; }
        public SqlParameter(string parameterName, SqlDbType dbType, int size, ParameterDirection direction, bool isNullable,
                            byte precision, byte scale, string sourceColumn, DataRowVersion sourceVersion, object value)
            : this(parameterName, dbType, size, sourceColumn)
        {
            Direction = direction;
            IsNullable = isNullable;
            // DbParameter's base Precision and Scale, which this stub does not override, drop the
            // values set here and read back 0, whereas SqlClient keeps both.
            Precision = precision;
            Scale = scale;
            SourceVersion = sourceVersion;
            Value = value;
        }

        public SqlDbType SqlDbType
        {
            // Until a type is set, this stub reports NVarChar here and only DbType infers a type
            // from Value, whereas SqlClient infers SqlDbType from Value as well.
            get => _sqlDbType;
            set { _sqlDbType = value; _typeSet = true; }
        }

        public override DbType DbType
        {
            get
            {
                if (!_typeSet && _value != null && !(_value is DBNull)) return TypeOf(_value);
                switch (_sqlDbType)
                {
                    case SqlDbType.BigInt: return DbType.Int64;
                    case SqlDbType.Int: return DbType.Int32;
                    case SqlDbType.SmallInt: return DbType.Int16;
                    case SqlDbType.TinyInt: return DbType.Byte;
                    case SqlDbType.Bit: return DbType.Boolean;
                    case SqlDbType.Decimal: case SqlDbType.Money: case SqlDbType.SmallMoney: return DbType.Decimal;
                    case SqlDbType.Float: return DbType.Double;
                    case SqlDbType.Real: return DbType.Single;
                    case SqlDbType.Date: return DbType.Date;
                    case SqlDbType.DateTime: case SqlDbType.DateTime2: case SqlDbType.SmallDateTime: return DbType.DateTime;
                    case SqlDbType.UniqueIdentifier: return DbType.Guid;
                    case SqlDbType.VarBinary: case SqlDbType.Binary: case SqlDbType.Image: return DbType.Binary;
                    case SqlDbType.VarChar: case SqlDbType.Char: case SqlDbType.Text: return DbType.AnsiString;
                    default: return DbType.String;
                }
            }
            set
            {
                // In this stub DbType.DateTime2 gives DateTime, Currency gives Decimal and every
                // unlisted kind gives NVarChar, whereas SqlClient maps these to DateTime2, Money
                // and their own types, or throws.
                switch (value)
                {
                    case DbType.Int64: SqlDbType = SqlDbType.BigInt; break;
                    case DbType.Int32: SqlDbType = SqlDbType.Int; break;
                    case DbType.Int16: SqlDbType = SqlDbType.SmallInt; break;
                    case DbType.Byte: SqlDbType = SqlDbType.TinyInt; break;
                    case DbType.Boolean: SqlDbType = SqlDbType.Bit; break;
                    case DbType.Decimal: case DbType.Currency: SqlDbType = SqlDbType.Decimal; break;
                    case DbType.Double: SqlDbType = SqlDbType.Float; break;
                    case DbType.Single: SqlDbType = SqlDbType.Real; break;
                    case DbType.Date: SqlDbType = SqlDbType.Date; break;
                    case DbType.DateTime: case DbType.DateTime2: SqlDbType = SqlDbType.DateTime; break;
                    case DbType.Guid: SqlDbType = SqlDbType.UniqueIdentifier; break;
                    case DbType.Binary: SqlDbType = SqlDbType.VarBinary; break;
                    case DbType.AnsiString: SqlDbType = SqlDbType.VarChar; break;
                    default: SqlDbType = SqlDbType.NVarChar; break;
                }
            }
        }

        private static DbType TypeOf(object v)
        {
            switch (Type.GetTypeCode(v.GetType()))
            {
                case TypeCode.Int64: return DbType.Int64;
                case TypeCode.Int32: return DbType.Int32;
                case TypeCode.Int16: return DbType.Int16;
                case TypeCode.Byte: return DbType.Byte;
                case TypeCode.Boolean: return DbType.Boolean;
                case TypeCode.Decimal: return DbType.Decimal;
                case TypeCode.Double: return DbType.Double;
                case TypeCode.Single: return DbType.Single;
                case TypeCode.DateTime: return DbType.DateTime;
                default: return v is byte[] ? DbType.Binary : v is Guid ? DbType.Guid : DbType.String;
            }
        }

        public override void ResetDbType() { _sqlDbType = SqlDbType.NVarChar; _typeSet = false; }
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get; set; } = "";
        public override int Size { get; set; }
        public override string SourceColumn { get; set; } = "";
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get => _value; set => _value = value; }

        public object Clone()
        {
            return MemberwiseClone();
        }

        public override string ToString() => ParameterName;
    }
}
