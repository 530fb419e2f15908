/*
 * Wraps a shelf row with a display name built once at construction from the shelf name and its
 * drive slot count.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;
    using static Data.DM;
    public class Shelf
    {
        public Shelf(ShelfRow shelfRow)
        {
            ShelfRow = shelfRow;

            strName = GetShelfDisplayName(ShelfRow);
        }

        public string Name
        {
            get
            {
                return strName;
            }
        }

        public ShelfRow ShelfRow { get; set; }

        private static string GetShelfDisplayName(ShelfRow shelf)
        {
            // A shelf with 24 slots shows its name followed by "(Capacity:  24)"; F0 drops any
            // fractional part of the count.
            return String.Format("{0}  (Capacity:  {1:F0})", shelf.ShelfName, shelf.DriveSlotCount);
        }

        private string strName = String.Empty;
    }
}
