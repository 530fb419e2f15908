// Stand-in for Aspose.Words: the custom properties of a document, found by name whatever its case.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words.Properties
{
    public class CustomDocumentProperties : IEnumerable<DocumentProperty>
    {
        private readonly List<DocumentProperty> properties = new List<DocumentProperty>();

        internal CustomDocumentProperties()
        {
        }

        /// <summary>Null when there is no property of that name.</summary>
        public DocumentProperty this[string name] =>
            properties.FirstOrDefault(p => string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase));

        public bool Contains(string name) => this[name] != null;

        public DocumentProperty Add(string name, string value)
        {
            var property = new DocumentProperty(name, value);
            properties.Add(property);
            return property;
        }

        public IEnumerator<DocumentProperty> GetEnumerator() => properties.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
