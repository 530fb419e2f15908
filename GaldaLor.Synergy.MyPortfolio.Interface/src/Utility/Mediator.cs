/*
 * Passes messages between the My Portfolio view models, which hold no references to each other: a
 * colleague registers an action under a message key (a value of My Portfolio's ViewModelMessages,
 * or of another tool's own message enum, such as the Storage Workbench's), and NotifyColleagues
 * calls every action registered under that key, in registration order, with the payload.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public sealed class Mediator
    {
        private static readonly Mediator instance = new Mediator();

        private readonly Dictionary<Enum, List<Action<object>>> colleagues = new Dictionary<Enum, List<Action<object>>>();

        private Mediator()
        {
        }

        public static Mediator Instance
        {
            get { return instance; }
        }

        public void Register(Action<object> callback, Enum message)
        {
            lock (colleagues)
            {
                if (!colleagues.ContainsKey(message))
                {
                    colleagues[message] = new List<Action<object>>();
                }
                colleagues[message].Add(callback);
            }
        }

        public void NotifyColleagues(Enum message, object args)
        {
            List<Action<object>> callbacks;
            lock (colleagues)
            {
                if (!colleagues.TryGetValue(message, out callbacks))
                {
                    return;
                }
                callbacks = new List<Action<object>>(callbacks);
            }
            callbacks.ForEach(callback => callback(args));
        }
    }
}
