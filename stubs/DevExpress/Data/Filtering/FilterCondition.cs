// Stand-in for the DevExpress library: DevExpress.Data.Filtering.FilterCondition.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Data.Filtering
{
    public enum FilterCondition
    {
        Default, Contains, StartsWith, Like, Equals
    }
}
