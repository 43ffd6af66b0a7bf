/*
 * Builds string-matching predicates and index finders for a given CompareInfo and CompareOptions.
 * When the options are exactly IgnoreCase, a miss under the supplied culture is retried with the
 * invariant culture, so a match under either one counts. Any other options value uses the supplied
 * culture alone, including IgnoreCase combined with other flags. The Get methods capture the text
 * or the start index in closures, so a caller can build a matcher once and run it against many
 * source strings.
 */
#nullable disable
using System;
using System.Globalization;

namespace DevExpress.XtraEditors.Controls {
    public static class IgnoreCaseComparisonFunctions {
        /// <summary>
        /// Cached invariant comparer shared by every method except GetStartsWith, which fetches its
        /// own.
        /// </summary>
        static readonly CompareInfo InvariantCultureCompareInfo = CultureInfo.InvariantCulture.CompareInfo;
        public static Func<string, bool> GetStartsWith(CompareInfo compareInfo, CompareOptions compareOptions, string text) {
            // The check is for equality, so IgnoreCase | IgnoreNonSpace takes the single-culture
            // branch.
            if(compareOptions == CompareOptions.IgnoreCase) {
                var invariantCompareInfo = CultureInfo.InvariantCulture.CompareInfo;
                // Returns true if either comparer finds text at the start of source; the invariant
                // check runs only when the culture check fails.
                return source => compareInfo.IsPrefix(source, text, CompareOptions.IgnoreCase) || invariantCompareInfo.IsPrefix(source, text, CompareOptions.IgnoreCase);
            }
            else
                return source => compareInfo.IsPrefix(source, text, compareOptions);
        }
        public static Func<string, bool> GetContains(CompareInfo compareInfo, CompareOptions compareOptions, string text) {
            if(compareOptions == CompareOptions.IgnoreCase) {
                return source => compareInfo.IndexOf(source, text, CompareOptions.IgnoreCase) != -1 || InvariantCultureCompareInfo.IndexOf(source, text, CompareOptions.IgnoreCase) != -1;
            }
            else
                return source => compareInfo.IndexOf(source, text, compareOptions) != -1;
        }
        /// <summary>
        /// Same matching as the overload above, but both strings are supplied per call instead of a
        /// captured text.
        /// </summary>
        public static Func<string, string, bool> GetContains(CompareInfo compareInfo, CompareOptions compareOptions) {
            if(compareOptions == CompareOptions.IgnoreCase) {
                return (source, text) => compareInfo.IndexOf(source, text, CompareOptions.IgnoreCase) != -1 || InvariantCultureCompareInfo.IndexOf(source, text, CompareOptions.IgnoreCase) != -1;
            }
            else
                return (source, text) => compareInfo.IndexOf(source, text, compareOptions) != -1;
        }
        public static int IndexOf(CompareInfo compareInfo, CompareOptions compareOptions, string source, string text, int beginIndex = 0) {
            if(compareOptions == CompareOptions.IgnoreCase) {
                var i = compareInfo.IndexOf(source, text, beginIndex, compareOptions);
                // A -1 from the culture comparer triggers the invariant retry, so the result can
                // come from either comparer and stays -1 only when both miss.
                return i < 0 ? InvariantCultureCompareInfo.IndexOf(source, text, beginIndex, compareOptions) : i;
            }
            else
                return compareInfo.IndexOf(source, text, beginIndex, compareOptions);
        }
        /// <summary>
        /// beginIndex is captured once and applies to every source string passed to the returned
        /// function; CompareInfo.IndexOf throws if it lies beyond a given source.
        /// </summary>
        public static Func<string, int> GetIndexOf(CompareInfo compareInfo, CompareOptions compareOptions, string text, int beginIndex = 0) {
            if(compareOptions == CompareOptions.IgnoreCase) {
                return source => {
                    var i = compareInfo.IndexOf(source, text, beginIndex, compareOptions);
                    return i < 0 ? InvariantCultureCompareInfo.IndexOf(source, text, beginIndex, compareOptions) : i;
                };
            }
            else
                return source => compareInfo.IndexOf(source, text, beginIndex, compareOptions);
        }
        public static Func<string, string, int> GetIndexOf(CompareInfo compareInfo, CompareOptions compareOptions, int beginIndex = 0) {
            if(compareOptions == CompareOptions.IgnoreCase) {
                return (source, text) => {
                    var i = compareInfo.IndexOf(source, text, beginIndex, compareOptions);
                    return i < 0 ? InvariantCultureCompareInfo.IndexOf(source, text, beginIndex, compareOptions) : i;
                };
            }
            else
                return (source, text) => compareInfo.IndexOf(source, text, beginIndex, compareOptions);
        }
    }
}
