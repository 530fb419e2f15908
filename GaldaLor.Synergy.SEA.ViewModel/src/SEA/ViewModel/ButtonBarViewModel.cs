/*
 * Declares an empty view model whose constructor does nothing.
 */
using GaldaLor.Synergy.Core.ViewModelSupport;

namespace SEA.ViewModel
{
    public class ButtonBarViewModel
    {
        public ButtonBarViewModel()
        {
        }        
    }
}
