// Stand-in for the DevExpress library: DevExpress.XtraReports.ScriptLanguage.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports
{
    public enum ScriptLanguage { CSharp, VisualBasic, JScript }
}
