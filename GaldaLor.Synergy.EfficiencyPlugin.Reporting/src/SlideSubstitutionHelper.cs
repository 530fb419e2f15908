/*
 * Applies a substitution map to every text run on the main master first and then on each non-null
 * slide, changing run text in place and returning the same object for chaining.
 */
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class SlideSubstitutionHelper
    {
        #region API - Performing Substitutions

        public static Presentation SubstituteVariables(this Presentation presentation, SlideSubstitutions subs)
        {
            SubstituteVariables(presentation.MainMaster, subs);

            if (null != presentation.Slides)
                foreach (Slide slide in presentation.Slides)
                    if (null != slide)
                        SubstituteVariables(slide, subs);

            return presentation;
        }

        public static Slide SubstituteVariables(this Slide slide, SlideSubstitutions subs)
        {
            foreach (var p in slide.GetPortions())
                SubstituteVariables(p, subs);

            return slide;
        }

        /// <summary>
        /// Works one run at a time, so a key split across two runs by formatting is not replaced.
        /// Runs with null text are skipped.
        /// </summary>
        public static Portion SubstituteVariables(this Portion portion, SlideSubstitutions subs)
        {
            if (null != portion && null != portion.Text)
                portion.Text = subs.PerformSubstitutions(portion.Text);

            return portion;
        }
        #endregion
    }
}
