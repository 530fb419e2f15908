/*
 * Derives a section name from a file name by dropping the extension and upper-casing the rest,
 * except that ASUP_INFO is returned in lower case.
 */
using System;
using System.IO;

namespace Synergy.AsupFetch
{
    public static class DealsWithAsupSectionFileNames
    {
        public static String GetSectionName(string filename)
        {
            String sectionName =  Path.GetFileNameWithoutExtension(filename).ToUpper();
            // For example, asup_info.txt gives asup_info, while sysconfig-a.txt gives SYSCONFIG-A.
            if (sectionName.Equals("ASUP_INFO")) {
                return sectionName.ToLower();
            } else{
                return sectionName;
            }
        }
        
        public static String GetSectionName(FileInfo file)
        {
            return GetSectionName(file.Name);
        }
    }
}
