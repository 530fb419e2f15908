/*
 * Gathers record metadata (user, machine address, save time, version, role, saved path and a
 * workflow flag) as seven nested groups that XmlSerializer saves under a MiscInfo root element.
 * Some groups fill themselves when constructed: IP runs a host-name lookup and SavedDate captures
 * the current local time. Creating a MiscInfo therefore runs that code, including when
 * XmlSerializer creates one on load, before any stored value replaces it.
 */
using System;
using System.Net;
using System.Xml.Serialization;

namespace GaldaLor.eSOW.Entity
{
   [XmlRoot]
    public class MiscInfo : BaseEntity<MiscInfo>
    {
        public Name name = new Name();
        public IP iPAdd = new IP();
        public SavedDate DateSaved = new SavedDate();
        /// <summary>
        /// Inside MiscInfo the simple name Version binds to the nested class below, not
        /// System.Version, because a nested type takes precedence over a type brought in by a using
        /// directive.
        /// </summary>
        public Version version = new Version();
        public Role role = new Role();
        public SavedFilePath savedFilePath=new SavedFilePath();
        public WorkflowProcess workflowProcess = new WorkflowProcess();
        public MiscInfo()
        {

        }

        [XmlInclude(typeof(Name))]
        public class Name
        {
            /// <summary>
            /// Starts with a fixed default user name, so a MiscInfo saved without setting User
            /// writes that default rather than leaving the element out.
            /// </summary>
            private string _name = "Jordan";
            public Name()
            {
            }
            public string User
            {
                get
                {
                    return _name;
                }
                set
                {
                    _name = value;
                }
            }
        }
        [XmlInclude(typeof(IP))]
        public class IP
        {
            private string _value="";
            /// <summary>
            /// Looks up the local host name, resolves it and keeps the first address in the
            /// returned list as text. The lookup runs on every construction; if it fails or returns
            /// no address, the value stays empty.
            /// </summary>
            public IP()
            {
                try
                {
                    string strHostName = Dns.GetHostName();
                    IPHostEntry IPEntry = Dns.GetHostByName(strHostName);
                    IPAddress[] addr = IPEntry.AddressList;
                    if (addr.Length > 0)
                        _value = addr[0].ToString();
                }
                catch (System.Net.Sockets.SocketException)
                {
                }

            }
            /// <summary>
            /// Setting IPAddress replaces the looked-up value; XmlSerializer does this on load, so
            /// a reloaded record shows the saved address, not the current machine's.
            /// </summary>
            public string IPAddress
            {
                get
                {
                    return _value;
                }
                set
                {
                    _value = value;
                }
            }
        }
        [XmlInclude(typeof(SavedDate))]
        public class SavedDate
        {
            /// <summary>
            /// Captured once, when the SavedDate instance is created, as local time in the current
            /// culture's default format. It is not refreshed when the object is saved later, and on
            /// load the stored text replaces it.
            /// </summary>
            private string _value = DateTime.Now.ToString();
            public SavedDate()
            {
            }
            public string Saved
            {
                get
                {
                    return _value;
                }
                set
                {
                    _value = value;
                }
            }
        }
        [XmlInclude(typeof(Version))]
        public class Version 
        {
            /// <summary>
            /// Starts empty; nothing in this class fills in a version.
            /// </summary>
            private string _version = "";
            public Version()
            {
            }
            public string AppVersion
            {
                get
                {
                    return _version;
                }
                set
                {
                    _version = value;
                }
            }
        }

        [XmlInclude(typeof(Role))]
        public class Role 
        {
            /// <summary>
            /// Role, SavedFilePath and WorkflowProcess start as string.Empty rather than null, so
            /// XmlSerializer always writes their elements, empty when unset, instead of omitting
            /// them.
            /// </summary>
            private string _Role = string.Empty;
            public Role()
            {
            }
            public string UserRole
            {
                get
                {
                    return _Role;
                }
                set 
                {
                    _Role = value;
                }
            }
        }
        [XmlInclude(typeof(SavedFilePath))]
        public class SavedFilePath
        {
            private string _savedFilePath = string.Empty;
            public SavedFilePath()
            {
            }
            public string SavedFile
            {
                get
                {
                    return _savedFilePath;
                }
                set
                {
                    _savedFilePath = value;
                }
            }
        }
        [XmlInclude(typeof(WorkflowProcess))]
        public class WorkflowProcess
        {
            private string _processFlag = string.Empty;
            public WorkflowProcess()
            {
            }
            public string ProcessFlag
            {
                get
                {
                    return _processFlag;
                }
                set
                {                  
                    _processFlag=value;
                }
            }
        }

    }
}
