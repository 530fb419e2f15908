/*
 * Passes messages between the My Portfolio view models, which hold no references to each other: a
 * colleague registers an action under a ViewModelMessages key, and NotifyColleagues calls every
 * action registered under that key, in registration order, with the payload.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public sealed class Mediator
    {
        private static readonly Mediator instance = new Mediator();

        private readonly Dictionary<ViewModelMessages, List<Action<object>>> colleagues = new Dictionary<ViewModelMessages, List<Action<object>>>();

        private Mediator()
        {
        }

        public static Mediator Instance
        {
            get { return instance; }
        }

        public void Register(Action<object> callback, ViewModelMessages message)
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

        public void NotifyColleagues(ViewModelMessages message, object args)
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
