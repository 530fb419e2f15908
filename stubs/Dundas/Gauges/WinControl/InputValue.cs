// Stand-in for Dundas Gauge for Windows Forms: a named input of a container.
namespace Dundas.Gauges.WinControl
{
    public class InputValue : INamedElement
    {
        public string Name { get; set; }
    }
}
