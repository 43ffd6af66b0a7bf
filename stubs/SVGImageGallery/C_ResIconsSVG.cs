// Stand-in for the SVG image gallery library: WfpSVGImageGallery.C_ResIconsSVG (icons by name from 010_MyResources).
using System.Reflection;
using System.Resources;
using DevExpress.Utils.Svg;

namespace WfpSVGImageGallery
{
    public static class C_ResIconsSVG
    {
        static ResourceManager _res;
        static ResourceManager Res { get { return _res ?? (_res = new ResourceManager("WfpLoc.res_RibbIconsSvg", Assembly.Load("MyResources"))); } }

        /// <summary>The icon of that name; null when the program's icons hold none.</summary>
        public static SvgImage GetImageByName(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            return Res.GetObject(name) as SvgImage;
        }

        /// <summary>The icon at that position among the program's icons, taken in the order of their names; null outside.</summary>
        public static SvgImage GetImageByIndex(int index)
        {
            var set = Res.GetResourceSet(System.Globalization.CultureInfo.InvariantCulture, true, true);
            if (set == null || index < 0) return null;
            var names = new System.Collections.Generic.List<string>();
            foreach (System.Collections.DictionaryEntry e in set) if (e.Value is SvgImage) names.Add((string)e.Key);
            names.Sort(System.StringComparer.Ordinal);
            return index < names.Count ? (SvgImage)set.GetObject(names[index]) : null;
        }
    }
}
