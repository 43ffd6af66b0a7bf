// Stand-in for the DevExpress library: DevExpress.XtraReports.Parameters.Parameter.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Parameters
{
    public class Parameter : Component
    {
        private object value;
        public string Name { get; set; }
        public string Description { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public bool MultiValue { get; set; }
        public bool AllowNull { get; set; }
        public Type Type { get; set; } = typeof(string);
        public object Value { get { return value; } set { this.value = value; } }
        /// <summary>
        /// Setting ValueInfo stores the given string unconverted here, whereas DevExpress parses it
        /// into the parameter's Type.
        /// </summary>
        public string ValueInfo { get { return value == null ? null : Convert.ToString(value); } set { this.value = value; } }
        public object ValueSourceSettings { get; set; }
        public object Tag { get; set; }
    }
}
