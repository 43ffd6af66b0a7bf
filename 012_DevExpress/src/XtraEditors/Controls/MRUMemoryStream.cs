#nullable disable
using System.IO;

namespace DevExpress.XtraEditors.Controls {
    public class MRUMemoryStream : MemoryStream {
        /// <summary>
        /// Closes the current stream and releases any resources associated with the current stream.
        /// </summary>
        public void CloseStream() {
            base.Close();
        }
        /// For internal use.
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
        public override void Close() {
        }
    }
}
