// Stand-in for Visio's Master: a named shape of a stencil.
namespace Microsoft.Office.Interop.Visio
{
    public class Master
    {
        internal Master(string name) { Name = name; }

        public string Name { get; private set; }
    }
}
