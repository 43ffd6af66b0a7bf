namespace DevExpress.XtraEditors;
using System.Collections;
using System.Text;

/// <summary>
/// Provides a converter that allows you to convert a string into a string[] array and vice versa.
/// </summary>
public class LinesConverter {
    /// <summary>
    /// Converts a text string into a string[] array.
    /// </summary>
    /// <param name="text">A text string supplied to the <see cref="TextToLines"/> method.</param>
    /// <returns>A string[] array containing the text from the input string.</returns>
    public static string[] TextToLines(string text) {
        ArrayList list = new ArrayList();
        // "\r\n", "\r" or "\n" each end one line. "\r\n" counts as one break, but "\n\r" counts as
        // two.
        for(int start = 0, end; start < text.Length; start = end) {
            for(end = start; end < text.Length; end++) {
                char ch = text[end];
                if(ch == '\r' || ch == '\n') break;
            }
            string s = text.Substring(start, end - start);
            list.Add(s);
            if(end < text.Length && text[end] == '\r') end++;
            if(end < text.Length && text[end] == '\n') end++;
        }
        // A trailing break adds a final empty line, so "a\r\n" gives ["a", ""]. Empty text gives
        // an empty array.
        if(text.Length > 0) {
            if(text[text.Length - 1] == '\r' || text[text.Length - 1] == '\n')
                list.Add("");
        }
        return list.ToArray(typeof(string)) as string[];
    }
    /// <summary>
    /// Converts a string[] array into a single string.
    /// </summary>
    /// <param name="value">The string[] array supplied to the <see cref="LinesToText"/> method.</param>
    /// <returns>A string containing line data from the input array.</returns>
    public static string LinesToText(string[] value) {
        // Lines are always joined with "\r\n", so "a\nb" comes back as "a\r\nb".
        if(value == null || value.Length == 0) return "";
        StringBuilder result = new StringBuilder(value[0]);
        for(int i = 1; i < value.Length; i++) {
            result.Append("\r\n");
            result.Append(value[i]);
        }
        return result.ToString();
    }
}
