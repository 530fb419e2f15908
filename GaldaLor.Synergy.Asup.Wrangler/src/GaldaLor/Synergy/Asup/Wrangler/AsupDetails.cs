/*
 * What the review screen shows of one ASUP: its identifier, subject and date, and once parsed the
 * sending controller's host name and serial number.
 */
using System;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public class AsupDetails
    {
        public string AsupID { get; set; }
        public string Subject { get; set; }
        public DateTime Date { get; set; }
        public string HostName { get; set; }
        public string HostSerial { get; set; }
    }
}
