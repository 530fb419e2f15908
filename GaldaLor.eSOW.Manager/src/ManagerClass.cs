/*
 * Hands out one instance of each section manager per ManagerClass object, building each on first
 * read. Every getter checks its field and, when it is null, constructs the manager with this hub
 * as the constructor argument and caches it. Every setter can replace the cached manager; setting
 * null makes the next read build a new one. Two ManagerClass objects never share managers, because
 * the fields are per instance.
 */
using System.Security.Cryptography;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Entity;

namespace GaldaLor.eSOW.Manager
{
    public class ManagerClass
    {
        /// <summary>
        /// Lazily filled cache; null until Project_Scope_Manager is first read or set.
        /// </summary>
        ProjectScopeManager _projectScopeManager;
        WBSManager _wbsManager;
        UserDataManager _userDataManager;
        FinancialsManager _financialManager;

        ProjectDetailsManager _projectDetailsManager;
        GeneralInformationManager _generalInformationManager;

        ProjectExceptionsManager _projectExceptionsManager;
        ProjectNotesManager _projectNotesManager;

        public ManagerClass() { }

        #region properties

        public ProjectScopeManager Project_Scope_Manager
        {
            get
            {
                if (_projectScopeManager == null)
                {
                    // Constructed with this hub, so every manager built from one ManagerClass gets
                    // the same instance passed in.
                    _projectScopeManager = new ProjectScopeManager(this);
                }
                return _projectScopeManager;
            }
            // Lets a caller supply its own manager. Assigning null is allowed and leads to a fresh
            // one on the next read.
            set { _projectScopeManager = value; }

        }

        public WBSManager Wbs_Manager
        {
            get
            {
                if (_wbsManager == null)
                {
                    // Same lazy rule: one WBSManager per hub unless the setter replaces it.
                    _wbsManager = new WBSManager(this);
                }
                return _wbsManager;
            }
            set { _wbsManager = value; }

        }

        public UserDataManager User_Data_Manager
        {
            get
            {
                if (_userDataManager == null)
                {
                    _userDataManager = new UserDataManager(this);
                }
                return _userDataManager;
            }
            set { _userDataManager = value; }
        }

        public FinancialsManager Financial_Manager
        {
            get
            {
                if (_financialManager == null)
                {
                    _financialManager = new FinancialsManager(this);
                }
                return _financialManager;
            }
            set { _financialManager = value; }
        }

        public ProjectDetailsManager Project_Details_Manager
        {
            get
            {
                if (_projectDetailsManager == null)
                {
                    _projectDetailsManager = new ProjectDetailsManager(this);
                }
                return _projectDetailsManager;
            }
            set { _projectDetailsManager = value; }
        }

        public GeneralInformationManager General_Information_Manager
        {
            get
            {
                if (_generalInformationManager == null)
                {
                    _generalInformationManager = new GeneralInformationManager(this);
                }
                return _generalInformationManager;
            }
            set { _generalInformationManager = value; }
        }


        /// <summary>
        /// Gets the Project exception manager in exception section
        /// </summary>
        public ProjectExceptionsManager Project_Exceptions_Manager
        {
            get
            {
                if (_projectExceptionsManager == null)
                {
                    // Same lazy rule as the other managers, built with this hub.
                    _projectExceptionsManager = new ProjectExceptionsManager(this);
                }
                return _projectExceptionsManager;
            }
            set { _projectExceptionsManager = value; }
        }


        /// <summary>
        /// Gets the Project notes manager in exception section
        /// </summary>
        public ProjectNotesManager Project_Notes_Manager
        {
            get
            {
                if (_projectNotesManager == null)
                {
                    _projectNotesManager = new ProjectNotesManager(this);
                }
                return _projectNotesManager;
            }
            set { _projectNotesManager = value; }
        }
        #endregion
    }
}
