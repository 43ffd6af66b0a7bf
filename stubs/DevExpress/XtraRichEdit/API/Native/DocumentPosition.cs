// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.DocumentPosition.
namespace DevExpress.XtraRichEdit.API.Native
{
    /// <summary>A character position in a document.</summary>
    public class DocumentPosition
    {
        public DocumentPosition(int pos) { Pos = pos; }
        internal int Pos { get; }
        public int ToInt() { return Pos; }
    }
}
