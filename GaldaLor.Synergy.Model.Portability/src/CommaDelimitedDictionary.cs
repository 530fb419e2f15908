/*
 * A string dictionary kept in a row column as comma-delimited text: "nfs=ABC,cifs=DEF" holds nfs
 * and cifs. Items are trimmed, so "raid_dp, aggr, raidsize=16" (aggregate status text) reads as
 * well; an item without '=' is a key with an empty value and is written back as the bare key.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.Model.Portability
{
    [Serializable]
    public class CommaDelimitedDictionary : Dictionary<string, string>
    {
        public CommaDelimitedDictionary()
        {
        }

        /// <summary>
        /// Reads the text; a null or empty text gives an empty dictionary, and a key given twice
        /// keeps its last value.
        /// </summary>
        public CommaDelimitedDictionary(string commaDelimitedText)
        {
            if (string.IsNullOrEmpty(commaDelimitedText))
                return;

            foreach (var item in commaDelimitedText.Split(',').Select(i => i.Trim()).Where(i => i.Length > 0))
            {
                int equals = item.IndexOf('=');
                if (equals < 0)
                    this[item] = string.Empty;
                else
                    this[item.Substring(0, equals).Trim()] = item.Substring(equals + 1).Trim();
            }
        }

        public override string ToString()
        {
            return string.Join(",", this.Select(pair => string.IsNullOrEmpty(pair.Value) ? pair.Key : pair.Key + "=" + pair.Value));
        }
    }
}
