// Stand-in for Aspose.Words: a named document property.
namespace Aspose.Words.Properties
{
    /// <summary>
    /// Holds only a name and a value, while the Aspose.Words class also reports the property's
    /// Type.
    /// </summary>
    public class DocumentProperty
    {
        internal DocumentProperty(string name, object value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; }

        public object Value { get; set; }

        public override string ToString() => Value?.ToString() ?? string.Empty;
    }
}
