/*
 * Maps a use case's runtime type to the wizard page that edits it. It then creates that page by
 * reflection, passing the use case to the page's one-argument constructor.
 */
using System;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using System.Drawing.Design;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public static class UseCasePageMapper
    {
        public static  UseCasePropertyPage CreateUseCasePropertyPageForUseCase(GaldaLor.Synergy.EfficiencyPlugin.Logic.IUseCase useCase)
        {
            // An unrecognised type or a null use case yields no page type, and then null is
            // returned instead of a page.
            var pageType = GetUseCasePropertyPageType(useCase);
            if (pageType == null) return null;

            var page = Activator.CreateInstance(pageType, new object[] { useCase }) as UseCasePropertyPage;

            return page;
        }

        public static Type GetUseCasePropertyPageType(GaldaLor.Synergy.EfficiencyPlugin.Logic.IUseCase useCase)
        {
            // The checks run in this order, and the first matching type wins.
            if (useCase is ExchangeUseCase) return typeof(ExchangeUseCasePropertyPage);
            if (useCase is GenericUseCase) return typeof(GenericUseCasePropertyPage);

            return null;
        }
    }

    #region - Event handling classes
    #region UseCaseTypeSelectionEventArgs

    public class UseCaseTypeSelectionEventArgs
    {
        public UseCaseTypeSelectionEventArgs(IUseCase useCase)
        {
            UseCase = useCase;
        }

        public IUseCase UseCase { get; set; }
    }

    #endregion
    #endregion
}
