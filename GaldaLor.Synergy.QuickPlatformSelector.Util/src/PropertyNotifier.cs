/*
 * Base of the Quick Platform Selector view models: raises PropertyChanged for the names it is
 * given, and SetProperty stores a new value and raises its name only when the value changed.
 */
using System.Collections.Generic;
using System.ComponentModel;

namespace GaldaLor.Synergy.QuickPlatformSelector.Util
{
    public class PropertyNotifier : INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        protected void SetProperty<T>(ref T field, T value, string propertyName)
        {
            if (EqualityComparer<T>.Default.Equals(field, value))
                return;

            field = value;
            FirePropertyChangedEvent(propertyName);
        }

        protected void FirePropertyChangedEvent(params string[] propertyNames)
        {
            foreach (var propertyName in propertyNames)
                PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }
    }
}
