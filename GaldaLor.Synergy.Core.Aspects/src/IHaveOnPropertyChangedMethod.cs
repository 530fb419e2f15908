/*
 * Lets code outside a class raise its PropertyChanged for a named property. The AutoNotifyPropertyChanged
 * aspect introduces it on the classes it is applied to.
 */
namespace GaldaLor.Synergy.Core.Interfaces
{
    public interface IHaveOnPropertyChangedMethod
    {
        void OnPropertyChanged(string propertyName);
    }
}
