/*
 * Pairs a drive type name with a speed as a value that is equal by both fields; BoundedShelfDrive
 * uses it as SwbDriveType.
 */
namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class DriveTypeByRPM
    {
        public DriveTypeByRPM(string drivetype, decimal rpm)
        {
            DriveType = drivetype;
            RPM = rpm;
        }

        public override string ToString()
        {
            // With a positive speed, type "T" and speed 10 give "T (10k)"; a zero or negative
            // speed gives just "T".
            if (RPM > 0)
            {
                return string.Format("{0:F0} ({1:F0}k)", DriveType, RPM);
            }
            else
            {
                return DriveType;
            }
        }

        public string DriveType { get; set; }

        public decimal RPM { get; set; }

        #region Object Equality

        public override bool Equals(object obj)
        {
            return obj != null &&
                   obj.GetType() == typeof (DriveTypeByRPM) &&
                   Equals((DriveTypeByRPM) obj);
        }

        public bool Equals(DriveTypeByRPM other)
        { 
            return DriveType == other.DriveType &&
                   RPM == other.RPM;
        }

        public override int GetHashCode()
        {
            // A null DriveType throws NullReferenceException here.
            return DriveType.GetHashCode() ^ RPM.GetHashCode();
        }


        #endregion
    }
}
