/*
 * Carries an arbitrary object along with a WPF routed event; the object is fixed at construction
 * and handlers read it through ObjData.
 */
using System;
using System.Windows;

namespace BRANOVELRoutedEvents
{

    public class CustomEventArgs : RoutedEventArgs
    {
        #region Constructors


        public CustomEventArgs(RoutedEvent routedEvent,Object data)
            :base(routedEvent)
        {
            ObjData = data;


        }

        #endregion Constructors

        #region Properties

        public object ObjData { get; private set; }

        #endregion

    }
}
