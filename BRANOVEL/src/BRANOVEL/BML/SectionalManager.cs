/*
 * Lazily loads the SectionalDetails data set from the configured file and finds version rows by
 * sectional ID and release status.
 */
using System;
using BRANOVEL.Schema;
using System.Data;

namespace BRANOVEL.BML
{
    public class SectionalManager
    {
        private static SectionalDetails sectionalDS;

        public static SectionalDetails SectionalDS
        {
            get 
            {
                if (sectionalDS == null)
                {
                    try
                    {
                        
                        string fileName = PathManager.getfilePath("sectionalfilePath");

                        // The instance is assigned before ReadXml, so if reading fails the empty
                        // or partly filled set is kept and later calls never retry the file.
                        sectionalDS = new SectionalDetails();
                        sectionalDS.ReadXml(fileName);                        

                    }
                    catch (System.Exception ex)
                    {
                        BaseExceptions.WriteExceptionLog(ex);
                    }
                }

                return sectionalDS;
             }
           
        }
   

    public static SectionalDetails.VersionRow FindVersion(string sectionalID, ReleaseStatus status)
    {
        DataRow foundRow = null;

        try
        {
            DataRow[] foundRows;
            // Single quotes are doubled to keep the filter literal valid: "A'1" with a status of
            // value 2 becomes SectionalID='A''1' and ReleaseStatus=2; a null ID matches the empty
            // string.
            foundRows = SectionalManager.SectionalDS.Version.Select("SectionalID='" + (sectionalID ?? "").Replace("'", "''") + "' and ReleaseStatus=" + Convert.ToInt32(status));
            if (foundRows.Length > 0)
            {
                foundRow = foundRows[0];

            }
        }
        catch (System.Exception ex)
        {
            BaseExceptions.WriteExceptionLog(ex);

        }

        // Returns the first match, or null when none is found or the lookup fails.
        return (SectionalDetails.VersionRow)foundRow;
    }
    }
}
