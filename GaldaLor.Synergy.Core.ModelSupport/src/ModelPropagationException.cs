/*
 * Exception type with the standard constructor set; the protected constructor taking
 * SerializationInfo lets this Serializable exception be rebuilt when deserialized, for example
 * across application domains.
 */
using System;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    [Serializable]
    public class ModelPropagationException : Exception
    {
        public ModelPropagationException()
        {
        }

        public ModelPropagationException(string message)
            : base(message)
        {
        }

        public ModelPropagationException(string message, Exception inner)
            : base(message, inner)
        {
        }

        protected ModelPropagationException(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
