/*
 * A string-to-string map that replaces every occurrence of each key in a text with its value, and
 * that can merge another map over itself.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
	public class SlideSubstitutions : Dictionary<string, string>
	{
        #region Constructors
		public SlideSubstitutions() { }
		public SlideSubstitutions(SlideSubstitutions substitutions) : base(substitutions) { }
        /// <summary>
        /// Builds a map holding the one given pair.
        /// </summary>
        public SlideSubstitutions(string key, string value) : base(new SlideSubstitutions { { key, value } }) { }
        public SlideSubstitutions(Dictionary<string, string> dictionary) : base(dictionary) { }
        #endregion

        #region Public Methods
        /// <summary>
        /// Each key is applied in turn to the text already changed by earlier keys, in the
        /// dictionary's enumeration order. A value that contains a later key is therefore replaced
        /// again: {A→B, B→C} turns "A" into "C" when A comes first.
        /// </summary>
        public string PerformSubstitutions(string text)
        {
            foreach (var kvp in this)
            {
                int index = text.IndexOf(kvp.Key);

                while (index >= 0)
                {
                    var first = text.Substring(0, index);
                    var last = text.Substring(index + kvp.Key.Length);
                    text = string.Format("{0}{1}{2}", first, kvp.Value, last);

                    index = text.IndexOf(kvp.Key, text.Length - last.Length);
                }
            }

            return text;
        }

        /// <summary>
        /// Later values overwrite existing keys and new keys are added. It returns this so calls
        /// can be chained.
        /// </summary>
        public SlideSubstitutions UpdateWith(SlideSubstitutions substitutions)
        {
            foreach (var sub in substitutions)
                this[sub.Key] = sub.Value;

            return this;
        }
        #endregion
	}
}
