/*
 * Declares an internal contract, hidden from IntelliSense, that exposes data columns, a data
 * source and a client-mode flag.
 */
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.Data;
namespace DevExpress.XtraEditors.Controls {
    [EditorBrowsable(EditorBrowsableState.Never)]
    interface IAutoSearchClient {
        IEnumerable<IDataColumnInfo> Columns { get; }
        object DataSource { get; }
        bool ClientMode { get; }
    }
}
