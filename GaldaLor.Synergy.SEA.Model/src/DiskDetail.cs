/*
 * Describes one disk size entry: its type string, integer Data, Spare, Parity, Raw and
 * SpareBestPractice values, and a double RightSize.
 */
using System;

namespace GaldaLor.Synergy.SEA.Model
{
    public class DiskDetail
    {
        public string Type { get; set; }
        public int Data { get; set; }
        public int Spare { get; set; }
        public int Parity { get; set; }
        public double RightSize { get; set; }
        public int Raw { get; set; }
        public int SpareBestPractice { get; set; }

    }
}
