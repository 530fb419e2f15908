/*
 * Fills address tables on a background thread from up to three sources: the Outlook global address
 * list, the user's default Contacts folder, and a staff directory read as XML over HTTP. The
 * constructor used decides which table is filled besides the contact table. run then picks the
 * path from the internal-user flag, and reads the directory only when Common.role is 1. Outlook is
 * driven entirely through reflection over interop assemblies loaded from disk at run time. Every
 * step swallows exceptions or returns early, so a table can end up partly filled or empty and no
 * error is reported.
 */
using System;
using GaldaLor.eSOW.Library;

namespace GaldaLor.eSOW {
    public class OutlookThread {
        /// <summary>
        /// Chooses in run between the directory path and the global-address-list path; the first
        /// constructor always sets it to false.
        /// </summary>
        private bool isInternalUser;
        /// <summary>
        /// Filled only on the non-internal path; the second constructor leaves it null.
        /// </summary>
        private AddressList.alDataTable dtOutlook;
        /// <summary>
        /// Filled only on the internal path when Common.role is 1; the first constructor leaves it
        /// null.
        /// </summary>
        private AddressList.alDataTable dtCed;
        /// <summary>
        /// Filled on every path, always after the table for the chosen source.
        /// </summary>
        private AddressList.alDataTable dtContactList;
        /// <summary>
        /// Native call that brings the Outlook window, and afterwards another named process's
        /// window, to the foreground around the address-entry read.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("user32.dll")]
        static extern bool SetForegroundWindow(IntPtr hWnd);
        /// <summary>
        /// Typed dataset that receives the directory XML before its PERSON rows are copied into
        /// dtCed.
        /// </summary>
        private CED_PERSON_DATA ced = new CED_PERSON_DATA();
        private Common oCommon = new Common();

        /// <summary>
        /// Sets up the global-address-list path, with results going to dt and dtContact.
        /// </summary>
        public OutlookThread(AddressList.alDataTable dt, AddressList.alDataTable dtContact) {
            this.dtOutlook = dt;
            this.isInternalUser = false;
            this.dtContactList = dtContact;
        }

        /// <summary>
        /// Sets up the directory path when _isInternalUser is true, with dt receiving the directory
        /// rows.
        /// </summary>
        public OutlookThread(AddressList.alDataTable dt, bool _isInternalUser, AddressList.alDataTable dtContact) {
            this.dtCed = dt;
            this.isInternalUser = _isInternalUser;
            this.dtContactList = dtContact;
        }

        /// <summary>
        /// Starts run on a new highest-priority thread and returns it so the caller can wait for
        /// the tables to fill; an exception from Start is swallowed, so the returned thread may
        /// never have run.
        /// </summary>
        public System.Threading.Thread InitiateThread() {
            System.Threading.Thread thread = new System.Threading.Thread(new System.Threading.ParameterizedThreadStart(this.run));
            try {
                thread.Priority = System.Threading.ThreadPriority.Highest;
                thread.Start();
            } 
            catch (Exception) {
            }
            return thread;
        }

        /// <summary>
        /// Thread entry point; obj is not read. The contact list is always loaded second, after the
        /// source chosen by the flag, and any exception ends the whole run silently.
        /// </summary>
        public void run(object obj) {
            try {
                if (isInternalUser) {
                    if (Common.role == 1) {
                        this.GetUserInfoFromCED();
                    }
                    GetUserInfoFromContactList();
                }
                else {
                    this.GetUserInforamtionFromOutlook();
                    GetUserInfoFromContactList();
                }
            } catch (Exception) { }
        }

        /// <summary>
        /// Adds one dtOutlook row for each global-address-list entry that resolves to an Exchange
        /// user.
        /// </summary>
        private void GetUserInforamtionFromOutlook() {
            try {
                System.Reflection.Assembly clrAssembly = null;
                string path = Common.GetBasePath;
                // The interop assemblies are loaded from two folders above Common.GetBasePath; if
                // either fails to load, the method returns with dtOutlook unchanged.
                path = path + @"..\..\";
                try {
                    System.Reflection.Assembly.LoadFile(path + "Interop.Microsoft.Office.Core.dll");
                    clrAssembly = System.Reflection.Assembly.LoadFile(path + "Interop.Microsoft.Office.Interop.Outlook.dll");
                } catch (Exception) {
                    return;
                }

                // Creating ApplicationClass starts or attaches to Outlook through COM; a failure
                // leaves pOutlookApp null and ends the method.
                Type outlookApplication = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.ApplicationClass");
                object pOutlookApp = null;
                try {
                    pOutlookApp = Activator.CreateInstance(outlookApplication);
                } catch (Exception) { }
                if (pOutlookApp == null) {
                    return;
                }
                System.Reflection.MethodInfo getGNameSpace = outlookApplication.GetMethod("GetNamespace");
                string[] parameters = new string[1];
                parameters[0] = "MAPI";
                // GetNamespace is called with "MAPI", the namespace type Outlook accepts, to reach
                // its address books.
                object oNSpace = getGNameSpace.Invoke(pOutlookApp, parameters);
                Type nameSpace = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.NameSpaceClass");
                if (oNSpace == null) {
                    return;
                }
                System.Reflection.MethodInfo getGlobalAddrList = nameSpace.GetMethod("GetGlobalAddressList");
                object oGAdList = null;
                try {
                    oGAdList = getGlobalAddrList.Invoke(oNSpace, null);
                } catch (Exception) { }
                if (oGAdList == null) {
                    return;
                }

                Type oAddrList = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.AddressList");
                Type oAddrEntrys = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.AddressEntries");
                object oAddressEntries = null;
                try {
                    // Outlook is brought to the foreground just before AddressEntries is read, and
                    // the second named process is brought back afterwards. Each call runs only
                    // when a process with that name exists, and uses only its first instance.
                    System.Reflection.PropertyInfo pAddrEntriesProperty = oAddrList.GetProperty("AddressEntries");
                    System.Diagnostics.Process[] outLookProcess = System.Diagnostics.Process.GetProcessesByName("OUTLOOK");
                    if (outLookProcess.Length > 0) SetForegroundWindow(outLookProcess[0].MainWindowHandle);
                    oAddressEntries = pAddrEntriesProperty.GetValue(oGAdList, null);

                    System.Diagnostics.Process[] GaldalorSynergyProcess = System.Diagnostics.Process.GetProcessesByName("Galdalor Synergy");
                    if (GaldalorSynergyProcess.Length > 0) SetForegroundWindow(GaldalorSynergyProcess[0].MainWindowHandle);
                } catch (Exception) { }
                if (oAddressEntries == null) {
                    return;
                }

                object oAddrEntry = null, oExchUser = null;
                AddressList.alRow alRow;
                // Count bounds the loop; zero entries or a failed read ends the method with no
                // rows added.
                System.Reflection.PropertyInfo propInfo = oAddrEntrys.GetProperty("Count");
                int iCount = 0;
                try {
                    iCount = (int)propInfo.GetValue(oAddressEntries, null);
                } catch (Exception) { }
                if (iCount == 0) {
                    return;
                }
                // The enumerator is obtained by invoking IEnumerable.GetEnumerator on the COM
                // collection through reflection.
                Type eType = System.Type.GetType("System.Collections.IEnumerable");
                System.Reflection.MethodInfo enumMethod = eType.GetMethod("GetEnumerator");

                System.Collections.IEnumerator enumerator = (System.Collections.IEnumerator)enumMethod.Invoke(oAddressEntries, null);
                enumerator.MoveNext();
                Type addressEntry = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.AddressEntry");
                Type exchangeUser = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.ExchangeUserClass");
                // The loop runs exactly iCount times and advances the enumerator once at the end
                // of each pass, whether or not the entry produced a row.
                for (int i = 1; i <= iCount; i++) {
                    oAddrEntry = enumerator.Current;
                    if (oAddrEntry != null) {
                        // GetExchangeUser returns null for entries that are not Exchange users,
                        // and those entries are skipped.
                        System.Reflection.MethodInfo exchUserMethod = addressEntry.GetMethod("GetExchangeUser");
                        oExchUser = exchUserMethod.Invoke(oAddrEntry, null);
                        if (oExchUser != null) {
                            // A property that fails to read drops only this entry, because the row
                            // is added last inside the try.
                            try {
                                alRow = this.dtOutlook.NewalRow();
                                System.Reflection.PropertyInfo pLastName = exchangeUser.GetProperty("LastName");
                                string lastName = (string)pLastName.GetValue(oExchUser, null);
                                System.Reflection.PropertyInfo pFirstName = exchangeUser.GetProperty("FirstName");
                                string firstName = (string)pFirstName.GetValue(oExchUser, null);
                                // A column is set only when its value is not empty, and the name
                                // needs both parts: LastName "Smith" and FirstName "Ann" give
                                // "Smith, Ann", while an empty first name leaves name unset.
                                if (firstName != string.Empty && lastName != string.Empty) alRow.name = lastName + ", " + firstName;
                                System.Reflection.PropertyInfo pJobTitle = exchangeUser.GetProperty("JobTitle");
                                string jobTitle = (string)pJobTitle.GetValue(oExchUser, null);
                                if (jobTitle != string.Empty) alRow.title = jobTitle;
                                System.Reflection.PropertyInfo pPhone = exchangeUser.GetProperty("BusinessTelephoneNumber");
                                string phone = (string)pPhone.GetValue(oExchUser, null);
                                if (phone != string.Empty) alRow.phone = phone;
                                System.Reflection.PropertyInfo pEmail = exchangeUser.GetProperty("PrimarySmtpAddress");
                                string email = (string)pEmail.GetValue(oExchUser, null);
                                if (email != string.Empty) alRow.email = email;
                                // The Exchange alias, not the display name, is stored in
                                // displayName.
                                System.Reflection.PropertyInfo pDisplayName = exchangeUser.GetProperty("Alias");
                                string displayName = (string)pDisplayName.GetValue(oExchUser, null);
                                if (displayName != string.Empty) alRow.displayName = displayName;
                                this.dtOutlook.Rows.Add(alRow);
                            } catch (Exception) { }
                        }
                    }
                    enumerator.MoveNext();
                }
            } catch (Exception) { }
        }

        /// <summary>
        /// Reads the staff directory XML into ced, then copies each PERSON row into dtCed; a
        /// failure leaves dtCed empty or partly filled.
        /// </summary>
        private void GetUserInfoFromCED() {
            try {
                string URL = "http://directory.example:10080/empSearch?requestedFields=LAST_NAME,FIRST_NAME,EMAIL,JOB_TITLE,PHONE_NUM,NICKNAME";
                System.Xml.XmlTextReader reader = new System.Xml.XmlTextReader(URL);
                // With no resolver, external DTDs and entities referenced by the response are not
                // fetched.
                reader.XmlResolver = null;
                using (reader) {
                    ced.ReadXml(reader);
                }
                foreach (CED_PERSON_DATA.PERSONRow dr in ced.PERSON.Rows) {
                    // The name is always joined as "Last, First" without testing for empty parts,
                    // so an empty FIRST_NAME gives "Smith, ".
                    dtCed.AddalRow(dr.LAST_NAME + ", " + dr.FIRST_NAME, dr.JOB_TITLE, dr.PHONE_NUM, dr.EMAIL, dr.USERNAME);
                }
            } 
            catch (Exception) {
            }
        }

        /// <summary>
        /// Reads the user's default Contacts folder into dtContactList, walking the items with
        /// GetFirst and GetNext.
        /// </summary>
        private void GetUserInfoFromContactList() {
            try {
                System.Reflection.Assembly clrAssembly = null;
                // On this path the interop assemblies are loaded from Common.GetBasePath itself.
                string path = Common.GetBasePath;
                try {
                    System.Reflection.Assembly.LoadFile(path + "Interop.Microsoft.Office.Core.dll");
                    clrAssembly = System.Reflection.Assembly.LoadFile(path + "Interop.Microsoft.Office.Interop.Outlook.dll");
                } catch (Exception) {
                    return;
                }
                Type outlookApplication = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.ApplicationClass");
                object pOutlookApp = null;
                try {
                    pOutlookApp = Activator.CreateInstance(outlookApplication);
                } catch (Exception) { }
                if (pOutlookApp == null) {
                    return;
                }
                System.Reflection.MethodInfo getGNameSpace = outlookApplication.GetMethod("GetNamespace");
                string[] parameters = new string[1];
                parameters[0] = "MAPI";
                object oNSpace = getGNameSpace.Invoke(pOutlookApp, parameters);
                Type nameSpace = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.NameSpaceClass");
                if (oNSpace == null) {
                    return;
                }
                Type oOlDefaultFolders = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.OlDefaultFolders");
                // GetRawConstantValue yields the underlying integer of the olFolderContacts
                // member, which GetDefaultFolder accepts when invoked through reflection.
                System.Reflection.FieldInfo oOlDefaultFoldersField = oOlDefaultFolders.GetField("olFolderContacts");
                object[] oAddresses = { oOlDefaultFoldersField.GetRawConstantValue() };

                System.Reflection.MethodInfo getGContacts = nameSpace.GetMethod("GetDefaultFolder");
                object oContactsFolder = getGContacts.Invoke(oNSpace, oAddresses);
                Type oMapiFolder = clrAssembly.GetType("Microsoft.Office.Interop.Outlook.MAPIFolder");
                System.Reflection.PropertyInfo pItemsProperty = oMapiFolder.GetProperty("Items");
                object oItems = pItemsProperty.GetValue(oContactsFolder, null);
                // Count, GetFirst and GetNext are looked up on the runtime type of the Items
                // collection.
                Type oType = oItems.GetType();
                System.Reflection.PropertyInfo pItemCountProperty = oType.GetProperty("Count");
                int iItemCount = (int)pItemCountProperty.GetValue(oItems, null);
                Type oContactType = clrAssembly.GetType("Microsoft.Office.Interop.Outlook._ContactItem");

                System.Reflection.MethodInfo pGetFirst = oType.GetMethod("GetFirst");
                object o = pGetFirst.Invoke(oItems, null);
                // The loop runs once per counted item, and each pass has its own try, so an
                // exception does not stop the loop.
                for (int i = 1; i <= iItemCount; i++) {
                    try {
                        if (o != null) {
                            AddressList.alRow alRow = dtContactList.NewalRow();
                            System.Reflection.PropertyInfo pLastName = oContactType.GetProperty("LastName");
                            string lastName = (string)pLastName.GetValue(o, null);
                            System.Reflection.PropertyInfo pFirstName = oContactType.GetProperty("FirstName");
                            string firstName = (string)pFirstName.GetValue(o, null);
                            // Here either name part is enough: LastName "Smith" with an empty
                            // FirstName gives "Smith, ".
                            if (lastName != string.Empty || firstName != string.Empty) alRow.name = lastName + ", " + firstName;
                            System.Reflection.PropertyInfo pEmail = oContactType.GetProperty("Email1Address");
                            string email = (string)pEmail.GetValue(o, null);
                            if (email != string.Empty) alRow.email = email;
                            System.Reflection.PropertyInfo pJobTitle = oContactType.GetProperty("JobTitle");
                            string jobTitle = (string)pJobTitle.GetValue(o, null);
                            if (jobTitle != string.Empty) alRow.title = jobTitle;
                            System.Reflection.PropertyInfo pPhone = oContactType.GetProperty("BusinessTelephoneNumber");
                            string phone = (string)pPhone.GetValue(o, null);
                            if (phone != string.Empty) alRow.phone = phone;
                            // displayName comes from Email1DisplayName, the label shown with the
                            // first e-mail address.
                            System.Reflection.PropertyInfo pDisplayName = oContactType.GetProperty("Email1DisplayName");
                            string displayName = (string)pDisplayName.GetValue(o, null);
                            if (displayName != string.Empty) alRow.displayName = displayName;
                            dtContactList.Rows.Add(alRow);
                        }
                    } catch (Exception) { }
                    try {
                        // GetNext is called after the null check, so a null item still advances
                        // the walk.
                        System.Reflection.MethodInfo pGetNext = oType.GetMethod("GetNext");
                        o = pGetNext.Invoke(oItems, null);
                    } catch (Exception) { }
                }
            } catch (Exception) { }
        }
    }
}
