/*
 * Holds a controller model name, how many controllers of that model there are, and an untyped tag.
 * The parameterless constructor gives an empty name, a count of zero and a null tag.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class StorageSystemInformation
    {
        /// <summary>
        /// The total number of controllers of the specified model.
        /// </summary>
        public int TotalCount { get; set; }

        public string ModelName { get; set; }

        public StorageSystemInformation(string model, int count, object tag)
        {
            this.ModelName = model;
            this.TotalCount = count;
            this.Tag = tag;
        }

        public StorageSystemInformation(string model, int count) : this(model, count, null) { }

        public StorageSystemInformation() : this(string.Empty, 0, null) { } // For serialization

        public object Tag { get; set; }
    }
}
