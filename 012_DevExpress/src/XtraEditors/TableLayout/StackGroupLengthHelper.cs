/*
 * Splits a total length among a sequence of row or column definitions. CalcActualGroupLength first
 * gives measured auto-height rows and pixel definitions their sizes and subtracts each from the
 * total. The remainder, with the summed values of all other definitions, goes to
 * CalcGroupVisibility. That method hides relative shares that would come out at zero pixels and
 * divides the remainder among the rest in ascending order of value. Every result is written back
 * through SetAcutalLength on the definition itself.
 */
using System;
using System.Collections.Generic;

namespace DevExpress.XtraEditors.TableLayout;

public class StackGroupLengthHelper {
    /// <summary>
    /// length is the whole space to fill, and scaleFactor applies only to pixel definitions.
    /// Without measureBestSize, auto-height rows are handled by their Length.Type like any other
    /// definition.
    /// </summary>
    public static void CalcActualGroupLength(int length, float scaleFactor, IEnumerable<BaseTableDefinition> collection, Func<BaseTableDefinition, int> measureBestSize = null) {
        int remainingLength = length;
        double sectionCount = 0;
        List<BaseTableDefinition> groupsWithRelativeLength = new List<BaseTableDefinition>();
        List<BaseTableDefinition> groupsWithFixedLength = new List<BaseTableDefinition>();

        //сначала считаем определённые размеры и сохраняем остальные
        foreach(var group in collection) {
            // An auto-height row takes the measured height as returned, with no scaleFactor
            // applied.
            if(group is TableRowDefinition rowDef && rowDef.AutoHeight && measureBestSize != null) {
                int rowHeight = measureBestSize(rowDef);
                group.SetAcutalLength(rowHeight);
                // remainingLength can go negative when fixed sizes exceed the total; every
                // positive share then computes to zero or less and is hidden.
                remainingLength -= group.ActualLength;
                groupsWithFixedLength.Add(group);
            }else if(group.Length.Type == TableDefinitionLengthType.Pixel) {
                // The cast truncates, so a value of 25 at scale 1.25 becomes 31.
                group.SetAcutalLength((int) (group.Length.Value * scaleFactor));
                remainingLength -= group.ActualLength;
                groupsWithFixedLength.Add(group);
            } else {
                groupsWithRelativeLength.Add(group);
                // Any type other than Pixel is treated as a share, weighted by its value.
                sectionCount += group.Length.Value;
            }
        }

        //затем считаем остальные - они поделят оставшееся место
        CalcGroupVisibility(remainingLength, sectionCount, groupsWithRelativeLength, groupsWithFixedLength);
    }

    private static void CalcGroupVisibility(int remainingLength, double sectionCount, List<BaseTableDefinition> groupsWithRelativeLength, List<BaseTableDefinition> groupsWithFixedLength) {
        var calculatedGroups = new List<BaseTableDefinition>();

        //Сортируем, чтобы минимально уменьшить потерю длины из-за округления
        groupsWithRelativeLength.Sort(PositiveCompare);

        foreach(var group in groupsWithRelativeLength) {
            //если длина 0 - можно сразу спрятать
            if(group.Length.Value == 0) {
                // A zero-share group always gets a zero actual length.
                group.SetAcutalLength(0);
                continue;
            }

            // This is a trial size against the current section count. Hiding a group lowers
            // sectionCount, so later groups are tested against a smaller total.
            int maxAllowedWidth = (int)(remainingLength * (group.Length.Value / sectionCount));
            // A share whose computed length is zero or below is hidden.
            if(CalcGroupVisibility(group, maxAllowedWidth)) {
                calculatedGroups.Add(group);
            } else {
                group.SetAcutalLength(0);
                sectionCount -= group.Length.Value;
            }
        }

        foreach(var group in calculatedGroups) {
            // Each step divides what is left by the shares still pending, so the last group's
            // ratio is 1 and it takes all remaining pixels, including those lost to truncation.
            // Example: remainder 100 with shares 1, 1, 1 gives 33, then 67 * 1/2 = 33, then 34.
            int newActualWidth = (int)(remainingLength * (group.Length.Value / sectionCount));
            remainingLength -= newActualWidth;
            sectionCount -= group.Length.Value;
            group.SetAcutalLength(newActualWidth);
        }

        return;
    }
    /// <summary>
    /// Orders by Length.Value ascending; the same object twice, or a null on either side, compares
    /// as equal.
    /// </summary>
    private static int PositiveCompare(BaseTableDefinition x, BaseTableDefinition y) {
        if(ReferenceEquals(x, y)) {
            return 0;
        }
        if(x == null || y == null) {
            return 0;
        }
        return x.Length.Value.CompareTo(y.Length.Value);
    }

    /// <summary>
    /// A null group counts as visible whatever the length; otherwise a group is kept only when its
    /// computed length is positive.
    /// </summary>
    private static bool CalcGroupVisibility(object group, int newActualLength) {
        if(group is null) {
            return true;
        }
        return newActualLength > 0;
    }
}
