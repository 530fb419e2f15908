// Stand-in for Dundas Gauge and Chart: an element that a named collection finds by its Name.
namespace Dundas
{
    public interface INamedElement
    {
        string Name { get; }
    }
}
