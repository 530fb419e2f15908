/*
 * Declares an empty ProjectScope type that carries no fields or behavior.
 */
namespace GaldaLor.eSOW.Entity
{
    public class ProjectScope
    {
        public ProjectScope()
        {

        }
    }
}
