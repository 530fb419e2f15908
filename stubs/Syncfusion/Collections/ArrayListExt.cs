// Stand-in for Syncfusion Essential Studio (Syncfusion.Collections): ArrayListExt, an ArrayList the tools' collections derive from.
using System.Collections;

namespace Syncfusion.Collections
{
    public class ArrayListExt : ArrayList
    {
    }
}
