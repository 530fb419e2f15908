/*
 * Collects option name and value pairs into a dictionary. When a null line marks the end of input,
 * it stores the dictionary's string form on the sending controller's CommaDelimitedOptions.
 */
using System;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesOptions : ParsesAsupSections
    {
        //--- Fields

        private SerializableDictionary controllerOptions = new SerializableDictionary();

        //--- Constructor

        public ParsesOptions(AsupParser parser, string options)
            : base(parser, options)
        {
            NextLineHandler = HandleAllLines;
        }

        //--- Internal functions

        internal void HandleAllLines(string line)
        {
            // A null line is the end signal; the controller is updated only then, once.
            if(line == null)
            {
                HandleEndOfFile();
                return;
            }

            Match match = Expressions.Options.OptionsMatcher.Match(line);
            if(!match.Success)
                return;

            string key = match.Groups["option"].ToString().Trim();
            string value = match.Groups["value"].ToString().Trim();

            // The first value seen for a repeated option wins; later duplicates are ignored.
            if(!controllerOptions.ContainsKey(key))
                controllerOptions.Add(key, value);
        }

        //--- Private functions

        private void HandleEndOfFile()
        {
            SendingController.CommaDelimitedOptions = controllerOptions.ToString();
        }
    }
}
