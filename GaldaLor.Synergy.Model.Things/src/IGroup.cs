/*
 * Keeps an initiator group's settings as notifying properties and reaches its LUN mappings through
 * an index that the registry declares. DeclareIndexes must run before LunMappings or Clear is
 * used, since only it assigns the lazy field; Delete removes the mappings before unlinking the
 * controller.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class IGroup : BelongsToScenario, IWantToRegisterIndexes
    {
        public IGroup()
        {
            Protocol = string.Empty;
            OSType = string.Empty;
        }

        /// <summary>
        /// Not serialized, so after deserialization it is null until DeclareIndexes runs again.
        /// </summary>
        [NonSerialized]
        private Lazy<INotifiableCollection<LunMapping>> lunMappings;

        [AutoNotifyPropertyChanged]
        public string Name { get; set; }

        [AutoNotifyPropertyChanged]
        public Controller Controller { get; set; }

        [AutoNotifyPropertyChanged]
        public string Protocol { get; set; }

        [AutoNotifyPropertyChanged]
        public string OSType { get; set; }

        [AutoNotifyPropertyChanged]
        public string[] SpaceDelimitedMemberList { get; set; }

        public void Clear()
        {
            LunMappings.DeleteAll();
        }

        public override void Delete()
        {
            Clear();
            Controller = null;
            base.Delete();
        }

        public INotifiableCollection<LunMapping> LunMappings { get { return lunMappings.Value; } }

        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            // Matches each LunMapping whose IGroup equals this group.
            lunMappings = registry.DeclareIndex<LunMapping>(this, lunMapping => lunMapping.IGroup == this);
        }
    }
}
