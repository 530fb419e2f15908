/*
 * Copies one contact's editable data onto another in place, so an existing Contact object keeps
 * its identity while taking new values.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    public static class ContactExtensionMethod
    {
        /// <summary>
        /// Update old contact record with a copy the of contact passed
        /// </summary>
        /// <param name="oldContact"></param>
        /// <param name="newContact"></param>
        public static void Update(this Contact oldContact, Contact newContact)
        {
            oldContact.FirstName = newContact.FirstName;
            oldContact.LastName = newContact.LastName;
            oldContact.Title = newContact.Title;
            oldContact.StakeHolderDisposition = newContact.StakeHolderDisposition;
            oldContact.IsStakeHolder = newContact.IsStakeHolder;
            // The collections are assigned by reference, not copied, so both contacts share the
            // same lists afterwards. GUID is never copied, so the old contact keeps its own.
            oldContact.Emails = newContact.Emails;
            oldContact.Phones = newContact.Phones;
            oldContact.Addresses = newContact.Addresses;
        }
    }
}
