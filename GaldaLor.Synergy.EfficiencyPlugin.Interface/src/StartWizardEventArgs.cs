/*
 * Carries the use case a wizard should work on and whether it opens in edit mode; the first two
 * constructors leave EditWizardMode false, UseCase can only be changed by subclasses after
 * construction, and EditWizardMode stays writable by handlers.
 */
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class StartWizardEventArgs
    {
        public StartWizardEventArgs()
            : this(null)
        { }

        public StartWizardEventArgs(IUseCase useCase)
        {
            UseCase = useCase;
            EditWizardMode = false;
        }

        public StartWizardEventArgs(IUseCase useCase, bool editWizardMode)
        {
            UseCase = useCase;
            EditWizardMode = editWizardMode;
        }

        public IUseCase UseCase { get; protected set; }
        public bool EditWizardMode { get; set; }
    }
}
