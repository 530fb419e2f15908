/*
 * Validation base for the add-project and add-scenario view models. It reports errors through
 * IDataErrorInfo so that bound WPF fields can show messages. The indexer checks one property at a
 * time and gives a message when Name or CustomerName is empty or does not start with a letter.
 * Error checks the whole object at once and chooses which properties to test by the runtime type
 * name. IsValid is true only when Error is null or empty.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.ComponentModel.DataAnnotations;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class BaseViewModel : IDataErrorInfo
    {
        public bool IsValid
        {
            get { return String.IsNullOrEmpty(Error); }
        }

        public string Error
        {
            get
            {
                string name = null;
                string customername = null;
                // The check is made on the exact class name, so any other subclass always gets
                // "Error" from the last return.
                string TypeName = this.GetType().Name;
                if (TypeName.Equals("AddProjectViewModel"))
                {
                    // The subclass must have these properties. Otherwise GetProperty returns null
                    // and reading the value throws.
                    name = this.GetType().GetProperty("Name").GetValue(this, null) as string;
                    customername = this.GetType().GetProperty("CustomerName").GetValue(this, null) as string;
                    // A null Name or CustomerName falls through to the last return, so an
                    // untouched form is invalid. An empty string reaches the regex and fails
                    // there.
                    if (name != null && customername != null)
                    {

                        // The pattern tests only the first character, ignoring case: "Acme" passes
                        // and "1Acme" fails.
                        if (Regex.IsMatch(this.GetType().GetProperty("CustomerName").GetValue(this, null) as string, "^[a-z].*", RegexOptions.IgnoreCase)
                                       && Regex.IsMatch(this.GetType().GetProperty("Name").GetValue(this, null) as string, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            return null;
                        }
                        return "Error";
                    }
                }
                if (TypeName.Equals("AddScenarioViewModel"))
                {
                    name = this.GetType().GetProperty("Name").GetValue(this, null) as string;
                    if (name != null)
                    {

                        if (Regex.IsMatch(this.GetType().GetProperty("Name").GetValue(this, null) as string, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            return null;
                        }
                        return "Error";
                    }
                }
                return "Error";
            }
        }

        public string this[string propertyName]
        {
            get
            {
                // Any property can be queried, but only Name and CustomerName have rules. Every
                // other property returns null, which means no error. A name the runtime type does
                // not have makes the read throw.
                string strValue = this.GetType().GetProperty(propertyName).GetValue(this, null) as string;

                switch (propertyName)
                {
                    case "Name":
                        {
                            // Null and empty both give the required message before the letter test
                            // runs.
                            if (String.IsNullOrEmpty(strValue))
                                return "Name Required";
                            else if (!Regex.IsMatch(strValue, "^[a-z].*", RegexOptions.IgnoreCase))
                                return "Name should start with alphabet";
                            break;
                        }
                    case "CustomerName":
                        {
                            if (String.IsNullOrEmpty(strValue))
                                return "Customer Name Required";
                            else if (!Regex.IsMatch(strValue, "^[a-z].*", RegexOptions.IgnoreCase))
                                return "Name should start with alphabet";
                            break;
                        }
                }
                return null;
            }
        }
    }

}
