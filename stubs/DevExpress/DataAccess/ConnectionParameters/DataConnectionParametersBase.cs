// Stand-in for the DevExpress library: DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.ConnectionParameters
{
    public abstract class DataConnectionParametersBase { }
}
