// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.Field.
namespace DevExpress.XtraRichEdit.API.Native
{
    /// <summary>A field of the document: its code (e.g. "MERGEFIELD v12") and the result text shown at its place.</summary>
    public class Field
    {
        internal Field(string code, int start) { Code = code ?? ""; Start = start; }
        internal string Code { get; }
        internal int Start { get; set; }
        internal int Length { get; set; }
        /// <summary>The merge field's name: the code's word after MERGEFIELD.</summary>
        internal string Name
        {
            get { var parts = Code.Trim().Split(new[] { ' ' }, System.StringSplitOptions.RemoveEmptyEntries); return parts.Length > 1 ? parts[1].Trim('"') : Code.Trim(); }
        }
        /// <summary>The result's range; Document.Replace of it sets the result.</summary>
        public DocumentRange ResultRange { get { return new DocumentRange(Start, Length) { Owner = this }; } }
    }
}
