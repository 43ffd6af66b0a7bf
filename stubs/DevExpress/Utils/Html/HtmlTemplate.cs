// Stand-in for the DevExpress library: DevExpress.Utils.Html.HtmlTemplate.
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace DevExpress.Utils.Html
{
    /// <summary>HTML markup and CSS styles of a templated element.</summary>
    public class HtmlTemplate
    {
        public string Template { get; set; } = "";
        public string Styles { get; set; } = "";
        public void Set(string template, string styles) { Template = template ?? ""; Styles = styles ?? ""; }
        public void Assign(HtmlTemplate source)
        {
            if (source == null) return;
            Template = source.Template;
            Styles = source.Styles;
        }

        /// <summary>The template's elements with an id naming a button ("btn..." or "...button"), with their inner text.</summary>
        internal List<KeyValuePair<string, string>> GetButtons()
        {
            var list = new List<KeyValuePair<string, string>>();
            foreach (Match m in Regex.Matches(Template ?? "", "<\\w+[^>]*\\bid\\s*=\\s*\"([^\"]+)\"[^>]*>([^<]*)", RegexOptions.IgnoreCase))
            {
                string id = m.Groups[1].Value;
                if (id.IndexOf("btn", System.StringComparison.OrdinalIgnoreCase) >= 0 || id.IndexOf("button", System.StringComparison.OrdinalIgnoreCase) >= 0)
                    list.Add(new KeyValuePair<string, string>(id, m.Groups[2].Value.Trim()));
            }
            return list;
        }
    }
}
