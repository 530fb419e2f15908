/*
 * Holds the identity and session of the one signed-in user as a process-wide instance: the
 * constructor is private, and CurrentUser returns the object created when the type initialises.
 * Callers fill in names, type and entitlements through setters. The session cookie doubles as the
 * login state, since Authenticated only checks that one is stored. The cookie is rendered in two
 * string forms, name=value alone or with path and domain appended. UserTypeString maps the type
 * through a fixed name table, with Unknown as the fallback.
 */
using System.Collections.Generic;
using System.Net;

namespace GaldaLor.Synergy.Common.Model
{
    public class User
    {
        /// <summary>
        /// UserType
        /// </summary>
        public enum UserType
        {
            /// <summary>
            /// Zero is the default value of the userType field, so a user whose type was never set
            /// reports Unknown.
            /// </summary>
            Unknown = 0,
            /// <summary>
            /// The values are distinct powers of two, so they can be combined with the | operator,
            /// but the name table holds only the single values.
            /// </summary>
            Employee = 1,
            Contractor = 2,
            Partner = 4,
            Oem = 8,
            Customer = 16
        }

        /// <summary>
        /// Static instance of the User object
        /// </summary>
        private static User currentUser = new User();

        /// <summary>
        /// Instance of the user type
        /// </summary>
        private UserType userType;

        /// <summary>
        /// Has the user attepted to log in with bad credentials
        /// </summary>
        private bool invalidPassword;

        /// <summary>
        /// Session cookie
        /// </summary>
        private Cookie sessionCookie;

        /// <summary>
        /// List of the different types of users
        /// </summary>
        private Dictionary<UserType, string> userTypes = new Dictionary<UserType, string>();

        /// <summary>
        /// List of user entitlements
        /// </summary>
        private Dictionary<string, System.DateTime> entitlements = new Dictionary<string, System.DateTime>();

        /// <summary>
        /// store the login name
        /// </summary>
        private string loginName = string.Empty;

        /// <summary>
        /// The last bad login name
        /// </summary>
        private string badLoginName = string.Empty;

        /// <summary>
        /// First name
        /// </summary>
        private string firstName = string.Empty;

        /// <summary>
        /// Last name
        /// </summary>
        private string lastName = string.Empty;

        /// <summary>
        /// Email address
        /// </summary>
        private string emailAddress = string.Empty;

        /// <summary>
        /// Default constructor
        /// </summary>
        private User()
        {
            // Setup a map of the user types
            userTypes.Add(UserType.Customer, "Customer");
            userTypes.Add(UserType.Employee, "Employee");
            userTypes.Add(UserType.Oem, "OEM");
            userTypes.Add(UserType.Partner, "Partner");
            userTypes.Add(UserType.Contractor, "Contractor");
            // Unknown must stay in the table, because UserTypeString falls back to it and indexing
            // a missing key would throw KeyNotFoundException.
            userTypes.Add(UserType.Unknown, "Unknown");
        }

        /// <summary>
        /// Static property to return the current user
        /// </summary>
        public static User CurrentUser
        {
            // The field is set once at type initialisation and is not reassigned in this class, so
            // every caller sees and changes the same record.
            get { return currentUser; }
        }

        /// <summary>
        /// Property for the login name
        /// </summary>
        public string LoginName
        {
            get { return loginName; }
            set { loginName = value; }
        }

        /// <summary>
        /// Store the bad login name
        /// </summary>
        public string BadLoginName
        {
            get { return badLoginName; }
            set { badLoginName = value; }
        }

        /// <summary>
        /// Determine if the user has made a bad password attempt
        /// </summary>
        public bool InvalidPassword
        {
            get { return invalidPassword; }
            set { invalidPassword = value; }
        }

        /// <summary>
        /// Property for the first name
        /// </summary>
        public string FirstName
        {
            get { return firstName; }
            set { firstName = value; }
        }

        /// <summary>
        /// Property for the last name
        /// </summary>
        public string LastName
        {
            get { return lastName; }
            set { lastName = value; }
        }

        /// <summary>
        /// Property for the email address
        /// </summary>
        public string EmailAddress
        {
            get { return emailAddress; }
            set { emailAddress = value; }
        }

        /// <summary>
        /// Get the full name of the user
        /// </summary>
        public string FullName
        {
            // Both parts are joined with one space whatever they contain: an empty LastName leaves
            // a trailing space, and two empty names give a single space.
            get { return string.Format("{0} {1}", FirstName, LastName); }
        }

        /// <summary>
        /// Get the collection of user types
        /// </summary>
        public Dictionary<User.UserType, string> UserTypes
        {
            // Returns the live table rather than a copy, so entries a caller adds or removes
            // change what UserTypeString can return.
            get { return userTypes; }
        }
        /// <summary>
        /// Property for the user type
        /// </summary>
        public UserType Type
        {
            get { return userType; }
            set { userType = value; }
        }

        /// <summary>
        /// Get and Set the user entitlements
        /// </summary>
        public Dictionary<string, System.DateTime> Entitlements
        {
            get
            {
                return entitlements;
            }
            set
            {
                // Replaces the reference outright, and the getter then hands out the new
                // dictionary; null is accepted as is.
                entitlements = value;
            }
        }

        /// <summary>
        /// Get the user type as a string
        /// </summary>
        public string UserTypeString
        {
            get
            {
                // Get the user type
                UserType type = UserType.Unknown;
                // A type missing from the table, such as Employee combined with Contractor (value
                // 3), falls back to Unknown and yields the text Unknown.
                if (userTypes.ContainsKey(userType))
                {
                    type = userType;
                }

                // Return the value
                return userTypes[type];
            }
        }

        /// <summary>
        /// Session cookie for SSO with our other applications
        /// </summary>
        public Cookie SessionCookie
        {
            get { return sessionCookie; }
            set { sessionCookie = value; }
        }

        /// <summary>
        /// Clear the session cookie
        /// </summary>
        public void SetSessionCookie()
        {
            // Clears the stored cookie; Authenticated then reads false and both cookie string
            // properties return an empty string.
            sessionCookie = null;
        }

        /// <summary>
        /// Get the session cookie as a string
        /// </summary>
        public string SessionCookieString
        {
            get
            {
                string cookieString = string.Empty;

                // If there is a cookie create the cookie
                if (sessionCookie != null)
                {
                    // Name and value only: a cookie named sid with value abc gives sid=abc.
                    cookieString = string.Format("{0}={1}", sessionCookie.Name, sessionCookie.Value);
                }

                return cookieString;
            }
        }

        /// <summary>
        /// Get the session cookie used to set a cookie as a string
        /// </summary>
        public string SetSessionCookieString
        {
            get
            {
                // Get the session cookie
                string cookieString = SessionCookieString;

                // Build out the rest of it
                if (sessionCookie != null)
                {
                    // Test for the path
                    if (sessionCookie.Path != null)
                    {
                        // Attributes are appended in a fixed order, path then domain, each only
                        // when non-null; with path / and a null domain the result is sid=abc;
                        // path=/
                        cookieString += string.Format("; path={0}", sessionCookie.Path);
                    }

                    // Test for the domain
                    if (sessionCookie.Domain != null)
                    {
                        cookieString += string.Format("; domain={0}", sessionCookie.Domain);
                    }
                }

                return cookieString;
            }
        }

        /// <summary>
        /// Determines whether or not the user is authenticated
        /// </summary>
        /// <returns>bool</returns>
        public bool Authenticated
        {
            // Login state rests only on a cookie being held, so assigning SessionCookie signs the
            // user in as far as this property is concerned.
            get { return sessionCookie != null; }
        }
    }
}
