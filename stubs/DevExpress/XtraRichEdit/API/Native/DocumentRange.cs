// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.DocumentRange.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit.API.Native
{
    public class DocumentRange
    {
        public DocumentRange(int start, int length) { Start = start; Length = length; }
        public int Start { get; }
        public int Length { get; }
        public DocumentPosition End { get { return new DocumentPosition(Start + Length); } }
        /// <summary>The field whose result this range is, if any.</summary>
        internal Field Owner { get; set; }
    }
}
