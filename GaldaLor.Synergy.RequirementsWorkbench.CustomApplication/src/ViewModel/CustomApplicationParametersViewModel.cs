/*
 * Exposes one custom workload's storage parameters as bindable properties, backed by a string
 * dictionary that several workloads share. Every key is a base name plus this workload's
 * profileCount, so workload 2 uses "Protocol2" and workload 3 uses "Protocol3" in the same store.
 * Getters parse the stored string, or return a fallback when the key is absent. Setters store the
 * value as a string and then call the parent's CheckIfValueChangedInDictionary. The constructor
 * seeds defaults for protocol, throughput type, data size and the four I/O sizes, so those keys
 * always exist after construction.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel
{
    /// <summary>
    /// The aspect attribute covers the whole class, and no property raises change events by hand.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class CustomApplicationParametersViewModel
    {
        #region StringConstant

        /// <summary>
        /// These are base key names, and they are only ever used with profileCount appended.
        /// </summary>
        private const string ProtocolKey = "Protocol";
        private const string LargeSeqReadKey = "LargeSeqRead";
        private const string SequentialReadSizeKey = "SequentialReadSize";
        private const string ThroughputTypeKey = "ThroughputType";
        private const string LargeSequentialWriteKey = "LargeSequentialWrite";
        private const string SequentialWriteSizeKey = "SequentialWriteSize";
        private const string DatasizeKey = "Datasize";
        private const string SmallRandomReadKey = "SmallRandomRead";
        private const string RandomReadSizeKey = "RandomReadSize";
        private const string ThroughputValueKey = "ThroughputValue";
        private const string SmallRandomWriteKey = "SmallRandomWrite";
        private const string RandomWriteSizeKey = "RandomWriteSize";
        private const string RandomWriteWorkingSetKey = "RandomWriteWorkingSet";
        private const string RandomReadLatencyKey = "RandomReadLatency";

        #endregion

        #region Variable decalartion
        /// <summary>
        /// The caller owns this store and the class writes into it directly, so changes are visible
        /// to anything else holding the same dictionary.
        /// </summary>
        private OptionDictionary applicationSpecificRequirements;
        /// <summary>
        /// This suffix is appended to every key to keep this workload's entries apart. Two
        /// instances with the same profileCount would read and write the same entries.
        /// </summary>
        private int profileCount;
        /// <summary>
        /// The parent is notified after every property write.
        /// </summary>
        private CustomApplicationViewModel customApplicationViewModel;
        /// <summary>
        /// The defaults index into these arrays, so reordering them changes the defaults:
        /// ThroughputTypes[0] is "MB/Sec" and Protocols[2] is "FCP".
        /// </summary>
        private string[] throughputTypes = new string[] { "MB/Sec", "IOPS" };
        private string[] protocols = new string[] { "CIFS", "NFS", "FCP", "iSCSI" };
        #endregion


        #region Constructor

        public CustomApplicationParametersViewModel(OptionDictionary applicationSpecificRequirements, int profileCount, CustomApplicationViewModel customApplicationViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            // The arrays are copied into new lists, so editing the exposed lists leaves the arrays
            // unchanged. These lists must be built before SetDefaultValues runs, because it
            // indexes them.
            ThroughputTypes = new List<string>(throughputTypes.ToList());
            Protocols = new List<string>(protocols.ToList());
            this.profileCount = profileCount;
            this.customApplicationViewModel = customApplicationViewModel;
            // This runs last so the lists it reads already exist. It only fills missing keys, so
            // values already in a reused dictionary are kept.
            SetDefaultValues();
            
        }
        #endregion

        #region Properties and handler to access data for dropdown and textboxes

        public List<string> ThroughputTypes { get; private set; }
        
        public List<string> Protocols { get; private set; }
        /// <summary>
        /// This stays null until ShowHeading is called.
        /// </summary>
        public string ApplicationParameterHeading { get; private set; }
        
        /// <summary>
        /// Falls back to "FCP" (Protocols[2]) when the key is absent, but after construction the
        /// key is always present.
        /// </summary>
        public string Protocol
        { 
            get { 
                return 
                    applicationSpecificRequirements.ContainsKey(ProtocolKey + profileCount) 
                    ? applicationSpecificRequirements[ProtocolKey + profileCount] 
                    : Protocols[2]; 
            }
            // The value is not checked against Protocols, so any string is stored as given.
            set
            { applicationSpecificRequirements[ProtocolKey + profileCount] = value;
                // This is called after the write, so the parent sees the new value in the
                // dictionary.
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int LargeSeqRead
        { 
            // This key is not seeded, so a fresh workload reads 0 until it is set. int.Parse
            // throws FormatException if the stored string is not an integer, such as "" or "12.5".
            get { return applicationSpecificRequirements.ContainsKey(LargeSeqReadKey + profileCount) ? int.Parse(applicationSpecificRequirements[LargeSeqReadKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[LargeSeqReadKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public string ThroughputType
        {
            get {
                // Falls back to "MB/Sec" (ThroughputTypes[0]), which matches the seeded value.
                return applicationSpecificRequirements.ContainsKey(ThroughputTypeKey + profileCount) ? applicationSpecificRequirements[ThroughputTypeKey + profileCount] : ThroughputTypes[0]; 
            }
            set 
            { applicationSpecificRequirements[ThroughputTypeKey + profileCount] = value;
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int SequentialReadSize
        {
            // The fallback of 32 matches the value seeded by SetDefaultValues.
            get { return applicationSpecificRequirements.ContainsKey(SequentialReadSizeKey + profileCount) ? int.Parse(applicationSpecificRequirements[SequentialReadSizeKey + profileCount]) : 32; }
            set 
            { applicationSpecificRequirements[SequentialReadSizeKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }
        
        public int LargeSequentialWrite
        {
            // This key is not seeded, so it reads 0 until set.
            get { return applicationSpecificRequirements.ContainsKey(LargeSequentialWriteKey + profileCount) ? int.Parse(applicationSpecificRequirements[LargeSequentialWriteKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[LargeSequentialWriteKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int SequentialWriteSize
        {
            // The fallback of 32 matches the seeded value.
            get { return applicationSpecificRequirements.ContainsKey(SequentialWriteSizeKey + profileCount) ? int.Parse(applicationSpecificRequirements[SequentialWriteSizeKey + profileCount]) : 32; }
            set 
            { applicationSpecificRequirements[SequentialWriteSizeKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int Datasize
        {
            // The getter's fallback is 0, but SetDefaultValues seeds "1", so a fresh workload
            // reads 1. The 0 applies only when the key is absent.
            get { return applicationSpecificRequirements.ContainsKey(DatasizeKey + profileCount) ? int.Parse(applicationSpecificRequirements[DatasizeKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[DatasizeKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int SmallRandomRead
        {
            // This key is not seeded, so it reads 0 until set.
            get { return applicationSpecificRequirements.ContainsKey(SmallRandomReadKey + profileCount) ? int.Parse(applicationSpecificRequirements[SmallRandomReadKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[SmallRandomReadKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int RandomReadSize
        {
            // The fallback of 4 matches the seeded value.
            get { return applicationSpecificRequirements.ContainsKey(RandomReadSizeKey + profileCount) ? int.Parse(applicationSpecificRequirements[RandomReadSizeKey + profileCount]) : 4; }
            set 
            { applicationSpecificRequirements[RandomReadSizeKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int ThroughputValue
        {
            // This key is not seeded, so it reads 0 until set, whichever ThroughputType is chosen.
            get { return applicationSpecificRequirements.ContainsKey(ThroughputValueKey + profileCount) ? int.Parse(applicationSpecificRequirements[ThroughputValueKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[ThroughputValueKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }
        
        public int SmallRandomWrite
        {
            // This key is not seeded, so it reads 0 until set.
            get { return applicationSpecificRequirements.ContainsKey(SmallRandomWriteKey + profileCount) ? int.Parse(applicationSpecificRequirements[SmallRandomWriteKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[SmallRandomWriteKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int RandomWriteSize
        {
            // The fallback of 4 matches the seeded value.
            get { return applicationSpecificRequirements.ContainsKey(RandomWriteSizeKey + profileCount) ? int.Parse(applicationSpecificRequirements[RandomWriteSizeKey + profileCount]) : 4; }
            set 
            { applicationSpecificRequirements[RandomWriteSizeKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int RandomWriteWorkingSet
        {
            // This key is not seeded, so it reads 0 until set.
            get { return applicationSpecificRequirements.ContainsKey(RandomWriteWorkingSetKey + profileCount) ? int.Parse(applicationSpecificRequirements[RandomWriteWorkingSetKey + profileCount]) : 0; }
            set 
            { applicationSpecificRequirements[RandomWriteWorkingSetKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int RandomReadLatency
        {
            // This key is not seeded, so it reads 0 until set.
            get { return applicationSpecificRequirements.ContainsKey(RandomReadLatencyKey + profileCount) ? int.Parse(applicationSpecificRequirements[RandomReadLatencyKey + profileCount]) : 0; }
            set
            { applicationSpecificRequirements[RandomReadLatencyKey + profileCount] = value.ToString();
                customApplicationViewModel.CheckIfValueChangedInDictionary();
            }
        }
        #endregion

        #region private methods

        /// <summary>
        /// Fills only the keys still missing for this profileCount: protocol "FCP", throughput type
        /// "MB/Sec", data size 1, sequential read and write sizes 32, and random read and write
        /// sizes 4. The other seven parameters stay absent and read as 0. The writes go straight to
        /// the dictionary rather than through the setters, so the parent is not notified during
        /// construction.
        /// </summary>
        private void SetDefaultValues()
        {
            if (!applicationSpecificRequirements.ContainsKey(ProtocolKey + profileCount))
            {
                applicationSpecificRequirements[ProtocolKey + profileCount] = Protocols[2];
            }
            if (!applicationSpecificRequirements.ContainsKey(ThroughputTypeKey + profileCount))
            {
                applicationSpecificRequirements[ThroughputTypeKey + profileCount] = ThroughputTypes[0];
            }
            if (!applicationSpecificRequirements.ContainsKey(DatasizeKey + profileCount))
            {
                applicationSpecificRequirements[DatasizeKey + profileCount] = Convert.ToString(1);
            }
            if (!applicationSpecificRequirements.ContainsKey(SequentialReadSizeKey + profileCount))
            {
                applicationSpecificRequirements[SequentialReadSizeKey + profileCount] = Convert.ToString(32);
            }
            if (!applicationSpecificRequirements.ContainsKey(SequentialWriteSizeKey + profileCount))
            {
                applicationSpecificRequirements[SequentialWriteSizeKey + profileCount] = Convert.ToString(32);
            }
            if (!applicationSpecificRequirements.ContainsKey(RandomReadSizeKey + profileCount))
            {
                applicationSpecificRequirements[RandomReadSizeKey + profileCount] = Convert.ToString(4);
            }
            if (!applicationSpecificRequirements.ContainsKey(RandomWriteSizeKey + profileCount))
            {
                applicationSpecificRequirements[RandomWriteSizeKey + profileCount] = Convert.ToString(4);
            }
        }

        #endregion
        
        /// <summary>
        /// Sets the heading text; for example, workload 3 gives "Application Parameters (Custom
        /// Application - workload 3)". The number comes from the argument, not from profileCount.
        /// </summary>
        public void ShowHeading(int workload)
        {
            ApplicationParameterHeading = "Application Parameters (Custom Application - workload " + workload + ")";
        }
    }
}
