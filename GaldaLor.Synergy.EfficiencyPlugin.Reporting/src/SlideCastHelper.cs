/*
 * Gives the library's non-generic slide collections a typed, lazy Cast so that LINQ can work on
 * them. Each item is cast only when enumeration reaches it, so an item of another type throws
 * InvalidCastException at that point.
 */
using System.Collections.Generic;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    /// <summary>
    /// Aspose.Slides classes don't implement IEnumerable&lt;T&gt; but instead the
    /// older IEnumerable, so they must be cast before they can be used with LINQ.
    /// You can avoid this Cast&lt;TResult&gt; with an explicit type like .Cast&lt;Portion&gt;(),
    /// but this prevents implicit typing with 'var'.
    /// </summary>
    public static class SlideCastHelper
    {
        public static IEnumerable<TResult> Cast<TResult>(this Portions portions)
        {
            // Casting to the non-generic IEnumerable picks the old enumerator; the typed foreach
            // variable performs the per-item cast.
            foreach (TResult portion in (System.Collections.IEnumerable)portions)
                yield return portion;
        }

        public static IEnumerable<TResult> Cast<TResult>(this Paragraphs paragraphs)
        {
            foreach (TResult paragraph in (System.Collections.IEnumerable)paragraphs)
                yield return paragraph;
        }

        public static IEnumerable<TResult> Cast<TResult>(this Shapes source)
        {
            foreach (TResult shape in (System.Collections.IEnumerable)source)
                yield return shape;
        }

        public static IEnumerable<TResult> Cast<TResult>(this Slides slides)
        {
            foreach (TResult slide in (System.Collections.IEnumerable)slides)
                yield return slide;
        }
    }
}
