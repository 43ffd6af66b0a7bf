// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.SearchOptions.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit.API.Native
{
    [Flags] public enum SearchOptions { None = 0, CaseSensitive = 1, WholeWord = 2 }
}
