/*
 * Collects projects through Add and Remove, then writes the whole set at once through PersistAll.
 */
using System.Collections.Generic;


namespace GaldaLor.Synergy.MyPortfolio.Model.Saver
{
    public interface IPersistProjects
    {
        void Add(Project project);
        void Remove(Project project);

        ICollection<Project> Projects { get; }

        void PersistAll();
    }
}
