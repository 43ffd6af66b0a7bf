// Stand-in for the DevExpress library: DevExpress.XtraReports.Configuration.Settings.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Configuration
{
    public class Settings
    {
        public static Settings Default { get; } = new Settings();
        public bool AllowCodeDomLayoutDeserialization { get; set; }
        public StorageOptions StorageOptions { get; } = new StorageOptions();
    }
}
