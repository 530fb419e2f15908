/*
 * Exposes one profile's application parameters as bindable properties backed by a string option
 * store, with each value kept under its key stem plus the profile number. The constructor takes
 * the store, the profile number and the parent view model, builds the choice lists, and then seeds
 * any missing keys with defaults. Every getter parses the stored string, or returns a fallback
 * when the key is missing. Every setter writes the string back and then calls
 * CheckIfValueChangedInDictionary on the parent. Choosing a user type also sets the IOPS value
 * from a fixed table and raises a change notice for it.
 */
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System;

using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Common;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.Model.Things;


namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel
{
    /// <summary>
    /// The UserType setter casts this instance to IHaveOnPropertyChangedMethod, and the class
    /// declares that interface nowhere itself, so the cast relies on this aspect supplying it.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class VirtualDesktopApplicationParamentersViewModel
    {
        #region Constructor

        /// <summary>
        /// Initializes a new instance of the <see cref="VirtualDesktopApplicationParamentersViewModel"/> class.
        /// </summary>
        /// <param name="applicationSpecificRequiremets">The application specific requiremets.</param>
        /// <param name="profileCount">The profile count.</param>
        /// <param name="virtualDesktopViewModel">The VirtualDesktopViewModel.</param>
        public VirtualDesktopApplicationParamentersViewModel(OptionDictionary applicationSpecificRequiremets,int profileCount, VirtualDesktopViewModel virtualDesktopViewModel)
        {
            // Every key this class reads or writes ends in profileCount, so several profiles can
            // sit in one store; for example, profile 2's user count lives under
            // "NumberofUsersforProfile2".
            applicationSpecificRequirements = applicationSpecificRequiremets;
            this.profileCount = profileCount;
            this.virtualDesktopViewModel = virtualDesktopViewModel;
            // Initializing userTypes and size 
            UserTypes = new List<string>(userType.ToList());
            IOSize = new List<string>(inputOutputSize.ToList());
            SetDefaultValues();
        }

        OptionDictionary applicationSpecificRequirements = null;
        /// <summary>
        /// Used only as the suffix appended to every key stem.
        /// </summary>
        int profileCount;
        #endregion

        #region Resource

        /// <summary>
        /// Order matters: entry 0 is the default user type, and each name must match a case label
        /// in the UserType setter exactly, or choosing it leaves IOPS unchanged.
        /// </summary>
        string[] userType = {
                                "Light Task Worker",
                                 "Task Worker",
                                 "Knowledge Worker",
                                 "Power User",
                                 "Heavy User",
                                 "Extreme User"
                             };
        /// <summary>
        /// Entry 0, "4KB", is the default for both the read and the write IO size.
        /// </summary>
        string[] inputOutputSize = { "4KB", "8KB" };

        public string ApplicationParameterHeading { get; private set; }

        /// <summary>
        /// Builds the heading text; for example, ("Desktop", 2) gives "Application Parameters
        /// (Desktop - Profile 2)".
        /// </summary>
        public void UpdateApplicationParamHeader(string applicationType, int profileNumber)
        {
            ApplicationParameterHeading = "Application Parameters (" + applicationType + " - Profile " + profileNumber + ")";
        }

        public List<string> UserTypes { get; private set; }
        public List<string> IOSize { get; private set; }
        /// <summary>
        /// Key stems; the stored key is the stem followed by profileCount, such as "UserType1" for
        /// profile 1.
        /// </summary>
        const string UserTypeKey = "UserType";
        const string NumberofUsersforProfileKey = "NumberofUsersforProfile";
        const string CDriveSizeKey = "CDriveSize";
        const string ReadKey = "Read";
        const string WriteKey = "Write";
        const string WorkingSetSizeKey = "WorkingSetSize";
        /// <summary>
        /// This stem is also passed as the property name to OnPropertyChanged in the UserType
        /// setter, so it must keep matching the NumberofIOPS property name.
        /// </summary>
        const string NumberofIOPSKey = "NumberofIOPS";
        const string VMMemorySizeKey = "VMMemorySize";
        const string ReadIOSizeKey = "ReadIOSize";
        const string WriteIOSizeKey = "WriteIOSize";
        const string UniqueDataperVMKey = "UniqueDataperVM";
        const string RandomReadLatencyKey = "RandomReadLatency";
        /// <summary>
        /// Every setter calls CheckIfValueChangedInDictionary on this after its write, so it must
        /// be set before any property is assigned.
        /// </summary>
        VirtualDesktopViewModel virtualDesktopViewModel;

        #endregion

        /// <summary>
        /// Gets or sets the of users for profile.
        /// </summary>
        /// <value>
        /// The of users for profile.
        /// </value>
        public int NumberofUsersforProfile
        {
            get
            {
                // A missing key yields 0; a stored string that is not an integer makes int.Parse
                // throw a FormatException.
                if (!applicationSpecificRequirements.ContainsKey(NumberofUsersforProfileKey + profileCount))
                    return 0;
                else
                    return int.Parse(applicationSpecificRequirements[NumberofUsersforProfileKey + profileCount]);
            }
            set
            {
                // The value is stored as text before the parent is called, so the parent's check
                // sees the new value.
                applicationSpecificRequirements[NumberofUsersforProfileKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();


            }
        }

        /// <summary>
        /// Gets or sets the i o ps.
        /// </summary>
        /// <value>
        /// The i o ps.
        /// </value>
        public int NumberofIOPS
        {
            get
            {
                // The fallback 2 matches both the Light Task Worker entry in the UserType table
                // and the value SetDefaultValues seeds.
                if (!applicationSpecificRequirements.ContainsKey(NumberofIOPSKey + profileCount))
                    return 2;
                else
                    return int.Parse(applicationSpecificRequirements[NumberofIOPSKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[NumberofIOPSKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the size of the c drive.
        /// </summary>
        /// <value>
        /// The size of the c drive.
        /// </value>
        public int CDriveSize
        {
            get
            {
                // SetDefaultValues seeds this key with 1, so this 0 is returned only when the key
                // is absent.
                if (!applicationSpecificRequirements.ContainsKey(CDriveSizeKey + profileCount))
                    return 0;
                else
                    return int.Parse(applicationSpecificRequirements[CDriveSizeKey + profileCount]);

            }
            set
            {
                applicationSpecificRequirements[CDriveSizeKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the read.
        /// </summary>
        /// <value>
        /// The read.
        /// </value>
        public int Read
        {
            get
            {
                // Read and Write are not seeded by SetDefaultValues, so both return 0 until a
                // value is set.
                if (!applicationSpecificRequirements.ContainsKey(ReadKey + profileCount))
                    return 0;
                else
                    return int.Parse(applicationSpecificRequirements[ReadKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[ReadKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the write.
        /// </summary>
        /// <value>
        /// The write.
        /// </value>
        public int Write
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(WriteKey + profileCount))
                    return 0;
                else
                    return int.Parse(applicationSpecificRequirements[WriteKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[WriteKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the size of the working set.
        /// </summary>
        /// <value>
        /// The size of the working set.
        /// </value>
        public int WorkingSetSize
        {
            get
            {
                // The fallback 5 equals the value SetDefaultValues seeds, so a missing key and a
                // fresh profile read the same.
                if (!applicationSpecificRequirements.ContainsKey(WorkingSetSizeKey + profileCount))
                    return 5;
                else
                    return int.Parse(applicationSpecificRequirements[WorkingSetSizeKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[WorkingSetSizeKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the size of the memory.
        /// </summary>
        /// <value>
        /// The size of the memory.
        /// </value>
        public double VMMemorySize
        {
            get
            {
                // SetDefaultValues seeds 1 here, so the .5 fallback appears only when the key is
                // absent; double.Parse uses the current culture, like the setter's ToString.
                if (!applicationSpecificRequirements.ContainsKey(VMMemorySizeKey + profileCount))
                    return .5;
                else
                    return double.Parse(applicationSpecificRequirements[VMMemorySizeKey + profileCount]);
            }
            set
            {
                // ToString uses the current culture, so 0.5 may be stored as "0,5" under a
                // comma-decimal culture; the getter parses with the same culture, so the round
                // trip holds while the culture stays the same.
                applicationSpecificRequirements[VMMemorySizeKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the unique dataper vm.
        /// </summary>
        /// <value>
        /// The unique dataper vm.
        /// </value>
        public int UniqueDataperVM
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(UniqueDataperVMKey + profileCount))
                    return 0;
                else
                    return int.Parse(applicationSpecificRequirements[UniqueDataperVMKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[UniqueDataperVMKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the size of the read io.
        /// </summary>
        /// <value>
        /// The size of the read io.
        /// </value>
        public string ReadIOSize
        {
            get
            {
                // The value is kept as the raw choice string, such as "8KB", with no parsing, so
                // any string set here comes back unchanged.
                if (!applicationSpecificRequirements.ContainsKey(ReadIOSizeKey + profileCount))
                    return IOSize[0];
                else
                    return applicationSpecificRequirements[ReadIOSizeKey + profileCount];
            }
            set
            {
                applicationSpecificRequirements[ReadIOSizeKey + profileCount] = value;
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Gets or sets the size of the write io.
        /// </summary>
        /// <value>
        /// The size of the write io.
        /// </value>
        public string WriteIOSize
        {
            get
            {
                // The fallback is IOSize[0], the same "4KB" that SetDefaultValues seeds.
                if (!applicationSpecificRequirements.ContainsKey(WriteIOSizeKey + profileCount))
                    return IOSize[0];
                else
                    return applicationSpecificRequirements[WriteIOSizeKey + profileCount];
            }
            set
            {

                 applicationSpecificRequirements[WriteIOSizeKey + profileCount] = value;
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
                
            }
        }

        /// <summary>
        /// Gets or sets the random read latency.
        /// </summary>
        /// <value>
        /// The random read latency.
        /// </value>
        public int RandomReadLatency
        {
            get
            {
                // The fallback 20 equals the seeded latency.
                if (!applicationSpecificRequirements.ContainsKey(RandomReadLatencyKey + profileCount))
                    return 20;
                else
                    return int.Parse(applicationSpecificRequirements[RandomReadLatencyKey + profileCount]);
            }
            set
            {
                applicationSpecificRequirements[RandomReadLatencyKey + profileCount] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }


        /// <summary>
        /// Gets or sets the user type.
        /// </summary>
        /// <value>
        /// The user type.
        /// </value>
        public string UserType
        {
            get
            {
                // The fallback is UserTypes[0], "Light Task Worker", whose IOPS of 2 matches the
                // IOPS fallback.
                if (!applicationSpecificRequirements.ContainsKey(UserTypeKey + profileCount))
                    return UserTypes[0];
                else
                    return applicationSpecificRequirements[UserTypeKey + profileCount];
            }
            // After the table lookup, the setter raises a change notice named "NumberofIOPS"
            // through the interface the aspect supplies, so bindings on that property refresh.
            set
            {
                // The type is stored and reported before IOPS is derived, so a listed type calls
                // the parent check twice: once here and once inside the NumberofIOPS setter.
                applicationSpecificRequirements[UserTypeKey + profileCount] = value;
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
                // Maps the type to an IOPS value; for example, "Power User" on profile 3 writes
                // "12" under "NumberofIOPS3". An unlisted value matches no case, and the earlier
                // IOPS is kept.
                switch (value)
                {
                    case "Light Task Worker":
                        NumberofIOPS = 2;
                        break;
                    case "Task Worker":
                        NumberofIOPS = 4;
                        break;
                    case "Knowledge Worker":
                        NumberofIOPS = 8;
                        break;
                    case "Power User":
                        NumberofIOPS = 12;
                        break;
                    case "Heavy User":
                        NumberofIOPS = 16;
                        break;
                    case "Extreme User":
                        NumberofIOPS = 20;
                        break;
                }
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged(NumberofIOPSKey);
            }
        }

      
      
        /// <summary>
        /// Seeds only keys that are missing, so reopening a profile keeps its stored values. It
        /// writes straight to the store and skips the setters, so neither the parent check nor the
        /// IOPS lookup from UserType runs here.
        /// </summary>
        private void SetDefaultValues()
        {
            // The seeded user type is entry 0, which pairs with the IOPS seed of 2 further down.
            if (!applicationSpecificRequirements.ContainsKey(UserTypeKey + profileCount))
            {
                applicationSpecificRequirements[UserTypeKey + profileCount] = UserTypes[0];
            }
            if (!applicationSpecificRequirements.ContainsKey(NumberofUsersforProfileKey + profileCount))
            {
                // Convert.ToString(1) yields "1", the same text form the int getters parse back.
                applicationSpecificRequirements[NumberofUsersforProfileKey + profileCount] = Convert.ToString(1);
            }
            if (!applicationSpecificRequirements.ContainsKey(CDriveSizeKey + profileCount))
            {
                applicationSpecificRequirements[CDriveSizeKey + profileCount] = Convert.ToString(1);
            }
            if (!applicationSpecificRequirements.ContainsKey(WorkingSetSizeKey + profileCount))
            {
                applicationSpecificRequirements[WorkingSetSizeKey + profileCount] = Convert.ToString(5);
            }
            if (!applicationSpecificRequirements.ContainsKey(NumberofIOPSKey + profileCount))
            {
                applicationSpecificRequirements[NumberofIOPSKey + profileCount] = Convert.ToString(2);
            }
            if (!applicationSpecificRequirements.ContainsKey(VMMemorySizeKey + profileCount))
            {
                // This seeds 1 rather than the getter's .5 fallback, so a new profile shows 1.
                applicationSpecificRequirements[VMMemorySizeKey + profileCount] = Convert.ToString(1);
            }
            if (!applicationSpecificRequirements.ContainsKey(UniqueDataperVMKey + profileCount))
            {
                applicationSpecificRequirements[UniqueDataperVMKey + profileCount] = Convert.ToString(1);
            }
            if (!applicationSpecificRequirements.ContainsKey(RandomReadLatencyKey + profileCount))
            {
                applicationSpecificRequirements[RandomReadLatencyKey + profileCount] = Convert.ToString(20);
            }
            if (!applicationSpecificRequirements.ContainsKey(ReadIOSizeKey + profileCount))
            {
                // Both IO sizes start at IOSize[0], "4KB".
                applicationSpecificRequirements[ReadIOSizeKey + profileCount] = IOSize[0];
            }
            if (!applicationSpecificRequirements.ContainsKey(WriteIOSizeKey + profileCount))
            {
                applicationSpecificRequirements[WriteIOSizeKey + profileCount] = IOSize[0];
            }
        }
    }
}
