/*
 * Converts a string-to-string dictionary into a Base64 string of BinaryFormatter output, and
 * rebuilds one from such a string. ToString serializes the whole instance through SerializeBinary
 * and encodes the stream's bytes. The string constructor decodes the text, passes the bytes to
 * DeSerializeBinary and copies each returned pair into itself. Deserialization goes through
 * DictionaryBinder, which refuses any type outside a fixed list. The protected constructor lets
 * the formatter rebuild an instance when a SerializableDictionary itself appears in the stream.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.Model.Portability
{
    /// <summary>
    /// String dictionary that converts itself to and from a Base64 string
    /// </summary>
    [Serializable]
    public class SerializableDictionary : Dictionary<string, string>
    {
        #region Constructors
        /// <summary>
        /// Default constructor
        /// </summary>
        public SerializableDictionary()
        {

        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="serializedText">Serialized dictionary content</param>
        public SerializableDictionary(string serializedText)
        {

            MemoryStream ms;

            try
            {
                // If the text is not valid Base64, FromBase64String throws and the catch falls
                // back to the raw bytes of the string.
                ms = new MemoryStream(Convert.FromBase64String(serializedText));
            }
            catch
            {
                // In this fallback the string is taken to be the serialized bytes themselves, in
                // the machine's default code page; text from ToString never reaches here because
                // it is always Base64.
                ms = new MemoryStream(Encoding.Default.GetBytes(serializedText));
            }

            // A payload that is not a serialized string dictionary throws here or at the cast, so
            // the constructor fails; an empty dictionary yields an empty instance.
            System.Collections.Generic.Dictionary<string, string> dictionary = this.DeSerializeBinary(ms);
            foreach (System.Collections.Generic.KeyValuePair<string, string> kvPair in dictionary)
            {
                this[kvPair.Key] = kvPair.Value;
            }
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="info">Serialization data</param>
        /// <param name="context">Streaming context</param>
        protected SerializableDictionary(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
        #endregion

        #region Public Methods
        /// <summary>
        /// To String Method
        /// </summary>
        /// <returns>string</returns>
        public override string ToString()
        {
            // Serializes this instance, so the stream names the SerializableDictionary type, which
            // DictionaryBinder's list allows on the way back.
            MemoryStream memStream = this.SerializeBinary(this);

            memStream.Seek(0, SeekOrigin.Begin);
            byte[] bytearray = new byte[memStream.Length];
            memStream.Read(bytearray, 0, (int)memStream.Length);

            // ToArray returns the whole buffer whatever the stream position, so the Base64 text
            // covers every serialized byte.
            return Convert.ToBase64String(memStream.ToArray());
        }
        #endregion

        #region Private Methods
        /// <summary>
        ///  SerializeBinary
        /// </summary>
        /// <param name="dict">Dictionary to serialize</param>
        /// <returns>Stream holding the serialized dictionary</returns>
        private MemoryStream SerializeBinary(Dictionary<string, string> dict)
        {
            System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bf = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
            MemoryStream memStream = new MemoryStream();
            bf.Serialize(memStream, dict);
            // The stream comes back positioned at its end, so readers must seek back or use
            // ToArray.
            return memStream;
        }

        /// <summary>
        /// DeSerializeBinary
        /// </summary>
        /// <param name="memStream">Stream holding the serialized dictionary</param>
        /// <returns>Deserialized dictionary</returns>
        private Dictionary<string, string> DeSerializeBinary(MemoryStream memStream)
        {
            // Rewinding makes the read independent of where the caller left the stream.
            memStream.Position = 0;
            System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bf = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
            // With the binder set before Deserialize, every type named in the payload is resolved
            // through DictionaryBinder.
            bf.Binder = new DictionaryBinder();
            Dictionary<string, string> deserializedDictionary = (Dictionary<string, string>)bf.Deserialize(memStream);
            // Closes the caller's stream, which cannot be read again afterwards.
            memStream.Close();

            return deserializedDictionary;
        }
        #endregion

        /// <summary>
        /// Restricts deserialization to the types a string dictionary consists of
        /// </summary>
        private sealed class DictionaryBinder : SerializationBinder
        {
            /// <summary>
            /// Types are matched by exact identity, so the comparer entry must be the runtime type
            /// of the default string comparer that Dictionary&lt;string, string&gt; records when
            /// serialized.
            /// </summary>
            private static readonly Type[] allowedTypes = new Type[]
            {
                typeof(SerializableDictionary),
                typeof(Dictionary<string, string>),
                typeof(KeyValuePair<string, string>),
                typeof(KeyValuePair<string, string>[]),
                EqualityComparer<string>.Default.GetType(),
                typeof(string)
            };

            public override Type BindToType(string assemblyName, string typeName)
            {
                // The lookup does not throw on an unknown name; it returns null, which is rejected
                // the same way as a type outside the list.
                Type type = Type.GetType(typeName + ", " + assemblyName, false);
                if (type == null || Array.IndexOf(allowedTypes, type) < 0)
                {
                    throw new SerializationException("Unexpected type in serialized dictionary: " + typeName);
                }
                return type;
            }
        }
    }
}
