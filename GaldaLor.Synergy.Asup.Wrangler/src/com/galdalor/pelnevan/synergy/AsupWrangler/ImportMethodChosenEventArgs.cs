/*
 * Event data carrying one chosen ImportMethod, fixed at construction; ToString returns that
 * value's own string form.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class ImportMethodChosenEventArgs : EventArgs
    {
        public ImportMethodChosenEventArgs(ImportMethod importMethod)
        {
            ImportMethod = importMethod;
        }

        public ImportMethod ImportMethod { get; private set; }

        public override string ToString()
        {
            return ImportMethod.ToString();
        }
    }
}
