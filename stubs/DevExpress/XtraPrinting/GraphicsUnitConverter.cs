// Stand-in for the DevExpress library: DevExpress.XtraPrinting.GraphicsUnitConverter.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting
{
    public static class GraphicsUnitConverter
    {
        private static float PerInch(GraphicsUnit unit)
        {
            switch (unit)
            {
                case GraphicsUnit.Inch: return 1f;
                case GraphicsUnit.Point: return 72f;
                case GraphicsUnit.Millimeter: return 25.4f;
                case GraphicsUnit.Document: return 300f;
                default: return 96f;
            }
        }
        public static float Convert(float value, GraphicsUnit fromUnit, GraphicsUnit toUnit) { return value * PerInch(toUnit) / PerInch(fromUnit); }
    }
}
