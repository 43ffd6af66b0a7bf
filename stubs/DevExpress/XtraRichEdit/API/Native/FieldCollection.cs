// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.FieldCollection.
using System.Collections.Generic;
namespace DevExpress.XtraRichEdit.API.Native
{
    /// <summary>The document's fields, in the order they were made.</summary>
    public class FieldCollection : List<Field>
    {
        /// <summary>A field with an empty result at the position.</summary>
        public Field Create(DocumentPosition start, string code)
        {
            var f = new Field(code, start?.ToInt() ?? 0);
            Add(f);
            return f;
        }
    }
}
