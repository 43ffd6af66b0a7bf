// Stand-in for the DevExpress library: DevExpress.XtraPrinting.CommandVisibility.
using System;

namespace DevExpress.XtraPrinting
{
    public enum CommandVisibility { None, Toolbar, Menu, All }
}
