/*
 * Keeps a fixed number of float samples and averages them. Values fill the array in order until it
 * is full. After that, each new value overwrites the oldest slot, so GetValue covers at most the
 * last Capacity samples.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Timers;
    using DevExpress.Utils.Extensions;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.ViewInfo;

    internal class AverageValueCalculator {
        public AverageValueCalculator(int capacity) {
            Values = new float[capacity];
            Index = 0;
        }
        public float[] Values { get; private set; }
        public int Count { get; set; }
        public int Index { get; private set; }
        public int Capacity { get { return Values.Length; } }
        public void Clear() {
            Count = 0;
            Index = 0;
        }
        public void AddValue(float value) {
            if(Count < Capacity) {
                Values[Count] = value;
                Count++;
                return;
            }
            // Full buffer: with capacity 3 and inputs 1,2,3,4, the array becomes 4,2,3 and Index
            // moves to 1, the next oldest slot.
            Values[Index] = value;
            Index++;
            if(Index == Count) Index = 0;
        }
        public float GetValue() {
            if(Count == 0) return 0;
            float result = 0;
            for(int i = 0; i < Count; i++)
                result += Values[i];
            return result / Count;
        }
        public float GetLastValue(int deltaFromEnd) {
            // A delta of 1 reads the newest value both while filling and once full.
            int i = Index - deltaFromEnd < 0 ? Count + Index - deltaFromEnd : Index - deltaFromEnd;
            if(i < 0 || deltaFromEnd > Count) return float.NaN;
            return Values[i];
        }
    }
}
