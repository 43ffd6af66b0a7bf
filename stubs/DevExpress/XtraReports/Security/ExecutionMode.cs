// Stand-in for the DevExpress library: DevExpress.XtraReports.Security.ExecutionMode.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Security
{
    public enum ExecutionMode { Deny, Unrestricted }
}
